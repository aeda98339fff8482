<%@ Page AutoEventWireup="false" Inherits="HelloWeb_vb.WebForm2" %>
<html>
<head><title>Logged in</title></head>
<body></body>
</html>
