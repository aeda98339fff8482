<%@ WebService Class="firstService_vb.Service1" %>
