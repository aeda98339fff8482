<%@ Application Inherits="DataAccessWeb_VB.Global" %>
