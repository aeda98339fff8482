<%@ Application Inherits="HelloWeb_vb.Global" %>
