<%@ WebHandler Class="Login" %>
