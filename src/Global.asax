<%@ Application Inherits="vbErrorPageSnippet.Global" %>
