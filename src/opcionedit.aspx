<%@ Page AutoEventWireup="false" Inherits="Concurso_OpcionEdit" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server">
    <title>Opciones</title>
</head>
<body>
    <form id="form1" runat="server">
        <h2><asp:Literal ID="Literal1" runat="server" Text="Opciones del problema" /></h2>
        <asp:RadioButtonList ID="rab_Tipo" runat="server" RepeatDirection="Horizontal">
            <asp:ListItem Selected="True">Adicionar</asp:ListItem>
            <asp:ListItem>Actualizar</asp:ListItem>
            <asp:ListItem>Borrar</asp:ListItem>
        </asp:RadioButtonList>
        <asp:Table ID="tbl_Mano" runat="server" />
        <p>
            <asp:Label ID="lbl_Valor" runat="server" Text="Remate:" />
            <asp:ImageButton ID="ibu_Nivel1" runat="server" ImageUrl="images/1.svg" AlternateText="1" />
            <asp:ImageButton ID="ibu_Nivel2" runat="server" ImageUrl="images/2.svg" AlternateText="2" />
            <asp:ImageButton ID="ibu_Nivel3" runat="server" ImageUrl="images/3.svg" AlternateText="3" />
            <asp:ImageButton ID="ibu_Nivel4" runat="server" ImageUrl="images/4.svg" AlternateText="4" />
            <asp:ImageButton ID="ibu_Nivel5" runat="server" ImageUrl="images/5.svg" AlternateText="5" />
            <asp:ImageButton ID="ibu_Nivel6" runat="server" ImageUrl="images/6.svg" AlternateText="6" />
            <asp:ImageButton ID="ibu_Nivel7" runat="server" ImageUrl="images/7.svg" AlternateText="7" />
            <asp:ImageButton ID="ibu_Pass" runat="server" ImageUrl="images/PASS.svg" AlternateText="PASS" />
            <asp:ImageButton ID="ibu_Otros" runat="server" ImageUrl="images/Otros.svg" AlternateText="Otros" />
            Puntos: <asp:TextBox ID="txt_Puntos" runat="server" Columns="4" />
        </p>
        <p>
            <asp:ImageButton ID="ibu_Trebol" runat="server" ImageUrl="images/T.svg" AlternateText="T" />
            <asp:ImageButton ID="ibu_Diamante" runat="server" ImageUrl="images/D.svg" AlternateText="D" />
            <asp:ImageButton ID="ibu_Corazon" runat="server" ImageUrl="images/C.svg" AlternateText="C" />
            <asp:ImageButton ID="ibu_Pica" runat="server" ImageUrl="images/P.svg" AlternateText="P" />
            <asp:ImageButton ID="ibu_NT" runat="server" ImageUrl="images/NT.svg" AlternateText="NT" />
            <asp:ImageButton ID="ibu_Doblo" runat="server" ImageUrl="images/X.svg" AlternateText="X" />
            <asp:ImageButton ID="ibu_Redoblo" runat="server" ImageUrl="images/XX.svg" AlternateText="XX" />
        </p>
        <asp:RadioButtonList ID="rab_Opciones" runat="server" />
        <asp:Label ID="lbl_Mensaje" runat="server" ForeColor="Red" />
        <asp:Table ID="tab_Remates" runat="server" />
        <asp:Button ID="btn_Volver" runat="server" Text="Volver" />
    </form>
</body>
</html>
