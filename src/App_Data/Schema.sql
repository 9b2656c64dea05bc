-- The tables that the teleconsultation invitation screen reads and writes (PostgreSQL).
CREATE TABLE salutation (
    sac_code varchar(20) PRIMARY KEY,
    sac_alias varchar(20) NOT NULL
);

CREATE TABLE patient (
    pt_no varchar(20) PRIMARY KEY,
    sac_code varchar(20) NOT NULL REFERENCES salutation,
    ptc_name varchar(100) NOT NULL,
    ptc_email varchar(150),
    ptc_mobile varchar(20)
);

-- A doctor of a hospital (mh_code), with the doctor's account at the teleconsultation app.
CREATE TABLE doctor (
    do_code varchar(20) PRIMARY KEY,
    mh_code varchar(20) NOT NULL,
    sac_code varchar(20) NOT NULL REFERENCES salutation,
    doc_name varchar(100) NOT NULL,
    doc_teleconsultappid varchar(100),
    doc_teleconsultappkey varchar(100),
    doc_teleconsultappsecret varchar(100)
);

-- An appointment has a time (apptime) or, when apptime is NULL, a token (don_token).
CREATE TABLE appointment (
    bk_slno varchar(20) PRIMARY KEY,
    lh_code varchar(20) NOT NULL,
    mh_code varchar(20) NOT NULL,
    pt_no varchar(20) NOT NULL REFERENCES patient,
    do_code varchar(20) NOT NULL REFERENCES doctor,
    appdate date NOT NULL,
    apptime timestamp,
    don_token integer,
    adc_teleconsult varchar(1) NOT NULL DEFAULT 'N',
    adc_teleconsultid varchar(100),
    adc_teleconsulttime timestamp
);

CREATE TABLE service_param (
    module_code varchar(20) NOT NULL,
    param_name varchar(100) NOT NULL,
    smstemplate varchar(500) NOT NULL DEFAULT '',
    moc_desc varchar(50),
    PRIMARY KEY (module_code, param_name)
);

-- An empty template: the page's own default text is used until the hospital sets one.
INSERT INTO service_param (module_code, param_name, moc_desc) VALUES ('MSS', 'TELECONSULT INVITATION SMS', 'TELECONSULT');

-- SMS waiting for the hospital's SMS gateway service, which is not part of this program.
CREATE TABLE sms_queue (
    sms_id serial PRIMARY KEY,
    mobile_no varchar(20) NOT NULL,
    message varchar(1000) NOT NULL,
    message_type varchar(50),
    mh_code varchar(20),
    module_code varchar(20),
    queued_at timestamp NOT NULL DEFAULT now()
);
