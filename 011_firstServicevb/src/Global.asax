<%@ Application Inherits="firstService_vb.Global" %>
