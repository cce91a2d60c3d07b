<%@ Page AutoEventWireup="false" Inherits="Concurso_RemateLista" %>
<!DOCTYPE html>
<html>
<head>
    <title>Manos</title>
</head>
<body>
    <h2>Manos</h2>
    <asp:BulletedList ID="bul_Manos" runat="server" DisplayMode="HyperLink" />
</body>
</html>
