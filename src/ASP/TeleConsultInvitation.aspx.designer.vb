Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class emr_teleconsultinvitation_aspx
    Inherits Global.EMR_TeleConsultInvitation
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/EMR/TeleConsultInvitation.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/EMR/TeleConsultInvitation.aspx"
            dependencies(1) = "~/EMR/TeleConsultInvitation.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlMeta
        Dim __ctrl As HtmlMeta = New HtmlMeta()
        CType(__ctrl, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
        __ctrl.Content = "text/html; charset=utf-8"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim __ctrl As HtmlTitle = New HtmlTitle()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("Progress Notes"))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        __ctrl.Href = "../css/EMRStyle.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        __ctrl.Href = "../css/EMRPatientRecord.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        __ctrl.Href = "../CSS/jquery.datetimepicker.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        Dim __ctrl As HtmlHead = New HtmlHead("head")
        Me.Head1 = __ctrl
        __ctrl.ID = "Head1"
        Dim metaControl As HtmlMeta = Me.__BuildControl__control2()
        Dim titleControl As HtmlTitle
        Dim styleLink, patientRecordLink, jqueryUiLink, datePickerLink As HtmlLink
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(metaControl)
        titleControl = Me.__BuildControl__control3()
        __parser.AddParsedSubObject(titleControl)
        styleLink = Me.__BuildControl__control4()
        __parser.AddParsedSubObject(styleLink)
        patientRecordLink = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(patientRecordLink)
        jqueryUiLink = Me.__BuildControl__control6()
        __parser.AddParsedSubObject(jqueryUiLink)
        datePickerLink = Me.__BuildControl__control7()
        __parser.AddParsedSubObject(datePickerLink)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderHead1))
        Return __ctrl
    End Function

    Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        parameterContainer.Controls(4).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 0, 577, True)
        parameterContainer.Controls(5).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 577, 1794, True)
        __w.Write(DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture))
        Me.WriteUTF8ResourceString(__w, 2371, 2193, True)
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Me.Request("LhCode")))
        __w.Write("';" & vbCrLf & "                paramData.BkSlno = '")
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Me.Request("BkSlno")))
        Me.WriteUTF8ResourceString(__w, 4564, 1857, True)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim __ctrl As ScriptManager = New ScriptManager()
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = "ScriptManager1"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control8(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""divLoadStatus"" style=""top:40px"">Working...Please Wait...</div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim __ctrl As UpdateProgress = New UpdateProgress()
        Me.divLoadMessage = __ctrl
        __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
        __ctrl.ID = "divLoadMessage"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnMeetingId() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnMeetingId = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnMeetingId"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnAppType() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnAppType = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnAppType"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientID() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblPatientID = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "row data")
        __ctrl.ID = "lblPatientID"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblPatientName() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblPatientName = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "row data")
        __ctrl.ID = "lblPatientName"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblDoctor() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblDoctor = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "row data")
        __ctrl.ID = "lblDoctor"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblAppDate() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblAppDate = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "row data")
        __ctrl.ID = "lblAppDate"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblTokenCaption() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblTokenCaption = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "row")
        __ctrl.ID = "lblTokenCaption"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("Token"))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblToken() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblToken = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "row data")
        __ctrl.ID = "lblToken"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtConsultTime() As HtmlInputText
        Dim __ctrl As HtmlInputText = New HtmlInputText()
        Me.txtConsultTime = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtConsultTime"
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        __ctrl.MaxLength = 10
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:150px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblMeetingId() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblMeetingId = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "row data")
        __ctrl.ID = "lblMeetingId"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtInvText() As HtmlInputText
        Dim __ctrl As HtmlInputText = New HtmlInputText()
        Me.txtInvText = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.Name = "txtInvText"
        __ctrl.ID = "txtInvText"
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "")
        __ctrl.MaxLength = 150
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:100%")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtInvData() As HtmlTextArea
        Dim __ctrl As HtmlTextArea = New HtmlTextArea()
        Me.txtInvData = __ctrl
        __ctrl.Name = "txtInvData"
        __ctrl.Disabled = True
        __ctrl.ID = "txtInvData"
        CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "150")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%;height:100px;display:none;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPatMobile() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnPatMobile = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnPatMobile"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPatEmail() As HtmlInputHidden
        Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnPatEmail = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnPatEmail"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSummaryDiv() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.SummaryDiv = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "SummaryDiv"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: calc(100vh - 70px); padding: 2px !important;box-sizing:border-box;margin-top:2px")
        Dim meetingIdHidden As HtmlInputHidden
        Dim meetingIdLabel As HtmlGenericControl
        Dim invTextInput As HtmlInputText
        Dim invDataArea As HtmlTextArea
        Dim patMobileHidden, patEmailHidden, appTypeHidden As HtmlInputHidden
        Dim patientIdLabel, patientNameLabel, doctorLabel, appDateLabel, tokenCaptionLabel, tokenLabel As HtmlGenericControl
        Dim consultTimeInput As HtmlInputText
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6421, 626, True))
        meetingIdHidden = Me.__BuildControlhdnMeetingId()
        __parser.AddParsedSubObject(meetingIdHidden)
        __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                         "))
        appTypeHidden = Me.__BuildControlhdnAppType()
        __parser.AddParsedSubObject(appTypeHidden)
        __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                        <div id=""divInvType"">" & vbCrLf & "                            <label class=""row"">Patient ID</label>" & vbCrLf & "                            "))
        patientIdLabel = Me.__BuildControllblPatientID()
        __parser.AddParsedSubObject(patientIdLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <label class=""row"">Patient Name</label>" & vbCrLf & "                            "))
        patientNameLabel = Me.__BuildControllblPatientName()
        __parser.AddParsedSubObject(patientNameLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <label class=""row"">Doctor</label>" & vbCrLf & "                            "))
        doctorLabel = Me.__BuildControllblDoctor()
        __parser.AddParsedSubObject(doctorLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <label class=""row"">Appointment Date</label>" & vbCrLf & "                            "))
        appDateLabel = Me.__BuildControllblAppDate()
        __parser.AddParsedSubObject(appDateLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        tokenCaptionLabel = Me.__BuildControllblTokenCaption()
        __parser.AddParsedSubObject(tokenCaptionLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        tokenLabel = Me.__BuildControllblToken()
        __parser.AddParsedSubObject(tokenLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <label class=""row"">Consultation Time</label>" & vbCrLf & "                            "))
        consultTimeInput = Me.__BuildControltxtConsultTime()
        __parser.AddParsedSubObject(consultTimeInput)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <label class=""row"">Meeting Id</label>" & vbCrLf & "                            "))
        meetingIdLabel = Me.__BuildControllblMeetingId()
        __parser.AddParsedSubObject(meetingIdLabel)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7047, 726, True))
        invTextInput = Me.__BuildControltxtInvText()
        __parser.AddParsedSubObject(invTextInput)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <label for=""txtInvData"" class=""row"" style=""display:none;"">Consultation Url</label>" & vbCrLf & "                            <div class=""clear""></div>" & vbCrLf & "                            "))
        invDataArea = Me.__BuildControltxtInvData()
        __parser.AddParsedSubObject(invDataArea)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div style=""margin-top:10px;width:100%;text-align: center;"">" & vbCrLf & "                            "))
        patMobileHidden = Me.__BuildControlhdnPatMobile()
        __parser.AddParsedSubObject(patMobileHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        patEmailHidden = Me.__BuildControlhdnPatEmail()
        __parser.AddParsedSubObject(patEmailHidden)
        __parser.AddParsedSubObject(New LiteralControl("                            " & vbCrLf & "                           " & vbCrLf & "                           </div>" & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "   " & vbCrLf & "    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSendNow() As HtmlInputButton
        Dim __ctrl As HtmlInputButton = New HtmlInputButton()
        Me.btnSendNow = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.Value = "Send Invitation"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "min-width:100px;")
        __ctrl.ID = "btnSendNow"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim summaryDivControl As HtmlGenericControl
        Dim sendNowButton As HtmlInputButton
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        summaryDivControl = Me.__BuildControlSummaryDiv()
        __parser.AddParsedSubObject(summaryDivControl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & " " & vbCrLf & "    <div id=""divFooterTools"" class=""LGBorder LGShadow"" style=""position:fixed;bottom:-4px;left:0px;box-sizing:border-box; background-color:#f1f1f1; width:100%;padding:10px;text-align:right;"">    " & vbCrLf & "     "))
        sendNowButton = Me.__BuildControlbtnSendNow()
        __parser.AddParsedSubObject(sendNowButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <input type=""button"" value=""Cancel"" class=""NewButton"" style=""width:75px;display:none;""  id=""btnInvCancel"">" & vbCrLf & "    </div>" & vbCrLf & "    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdate1() As UpdatePanel
        Dim __ctrl As UpdatePanel = New UpdatePanel()
        Me.Update1 = __ctrl
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
        __ctrl.ID = "Update1"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlProgressNote() As HtmlForm
        Dim __ctrl As HtmlForm = New HtmlForm()
        Me.ProgressNote = __ctrl
        __ctrl.ID = "ProgressNote"
        Dim scriptManagerControl As ScriptManager
        Dim loadMessageControl As UpdateProgress
        Dim updatePanelControl As UpdatePanel
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               <div id=""divErrorMessage"" style="""">" & vbCrLf & "               </div>" & vbCrLf & "                    <div id=""divSaveMessage"" style="""">" & vbCrLf & "        Data saved successfully</div>" & vbCrLf & "    "))
        scriptManagerControl = Me.__BuildControlScriptManager1()
        __parser.AddParsedSubObject(scriptManagerControl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        loadMessageControl = Me.__BuildControldivLoadMessage()
        __parser.AddParsedSubObject(loadMessageControl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <div id=""divLoadStatus"" class=""divLoadStatus"" style=""display:none;"">            " & vbCrLf & "                Working...Please wait...</div>" & vbCrLf & "                "))
        updatePanelControl = Me.__BuildControlUpdate1()
        __parser.AddParsedSubObject(updatePanelControl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As emr_teleconsultinvitation_aspx)
        Me.InitializeCulture()
        Dim headControl As HtmlHead
        Dim formControl As HtmlForm
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        headControl = Me.__BuildControlHead1()
        __parser.AddParsedSubObject(headControl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf))
        formControl = Me.__BuildControlProgressNote()
        __parser.AddParsedSubObject(formControl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1873147735
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
