<%@ Application Inherits="TSWebClient.Global" %>
