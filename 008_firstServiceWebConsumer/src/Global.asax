<%@ Application Inherits="firstServiceWebConsumer.Global" %>
