Imports Xunit

' Each test drives the running site; hand 1 (auction 1D PASS 1C PASS) and hand 2 (1NT X XX) are the sample data
Public Class OpcionEditTests

    <Fact>
    Public Sub Abrir_una_mano_muestra_cartas_remate_y_opciones()
        Dim Pagina As New Sitio("opcionedit.aspx?mano=1")
        Assert.Contains("<td>AQ962</td>", Pagina.Html)
        ' S bids first in hand 1 and all four bids fit one row, so no blank cell comes first.
        Assert.Contains("<td>1<img src=""images/D.svg"" alt=""D"" /></td><td>PASS</td><td>1<img src=""images/C.svg"" alt=""C"" /></td><td>PASS</td>", Pagina.Html)
        Dim Opciones = Pagina.Opciones()
        Assert.Contains(Tuple.Create("1-1P", 10), Opciones)
        Assert.Contains(Tuple.Create("1-1NT", 4), Opciones)
        Dim Puntos = Opciones.Select(Function(Opcion) Opcion.Item2).ToList()
        ' Comparing the list with its own descending sort checks that options are shown from most
        ' points to fewest.
        Assert.Equal(Puntos.OrderByDescending(Function(Punto) Punto), Puntos)
        Assert.Contains("name=""ibu_Pica""", Pagina.Html)
        ' The suit buttons on offer depend on the auction: here spades are allowed and clubs are
        ' not.
        Assert.DoesNotContain("name=""ibu_Trebol""", Pagina.Html)
    End Sub

    <Fact>
    Public Sub Un_nivel_marcado_y_luego_un_palo_graban_el_remate()
        Dim Pagina As New Sitio("opcionedit.aspx?mano=1")
        Pagina.Clic("ibu_Nivel3")
        ' Clicking a level alone saves nothing; it only marks that button with a red border.
        Assert.Matches("name=""ibu_Nivel3""[^>]*border-color:Red", Pagina.Html)
        ' The suit click that follows saves level and suit together, and the option value joins
        ' the hand id and the bid text.
        Pagina.Clic("ibu_Trebol", "txt_Puntos=7")
        Assert.Contains(Tuple.Create("1-3T", 7), Pagina.Opciones())
    End Sub

    <Fact>
    Public Sub Adicionar_graba_con_puntos_y_sin_ellos_avisa()
        Dim Pagina As New Sitio("opcionedit.aspx?mano=1")
        Pagina.Clic("ibu_Pass", "txt_Puntos=2")
        Pagina.Clic("ibu_Doblo", "txt_Puntos=3")
        Assert.Contains(Tuple.Create("1-PASS", 2), Pagina.Opciones())
        Assert.Contains(Tuple.Create("1-X", 3), Pagina.Opciones())
        Dim Cantidad As Integer = Pagina.Opciones().Count
        ' Empty points produce a message instead of a saved option.
        Pagina.Clic("ibu_Pass", "txt_Puntos=")
        Assert.Contains("Debe ingresar el puntaje de la opcion", Pagina.Html)
        Pagina.Clic("ibu_Pass", "txt_Puntos=mucho")
        Assert.Contains("Puntaje de la opcion debe ser un número", Pagina.Html)
        ' A fresh GET confirms that neither refused post added a row.
        Assert.Equal(Cantidad, New Sitio("opcionedit.aspx?mano=1").Opciones().Count)
    End Sub

    <Fact>
    Public Sub Actualizar_cambia_la_opcion_elegida()
        Dim Pagina As New Sitio("opcionedit.aspx?mano=2")
        Pagina.Clic("ibu_Nivel4")
        ' With rab_Tipo set to Actualizar, the chosen option 2-2T is replaced by the new bid and
        ' points, not added alongside it.
        Pagina.Clic("ibu_Diamante", "rab_Tipo=Actualizar", "rab_Opciones=2-2T", "txt_Puntos=6")
        Assert.Contains(Tuple.Create("2-4D", 6), Pagina.Opciones())
        Assert.DoesNotContain(Pagina.Opciones(), Function(Opcion) Opcion.Item1 = "2-2T")
        Pagina.Clic("ibu_Pass", "txt_Puntos=6")
        ' The second post sends no rab_Opciones value of its own, and the page answers that an
        ' option must be chosen before updating.
        Assert.Contains("Debe seleccionar una opcion para actualizar", Pagina.Html)
    End Sub

    <Fact>
    Public Sub Borrar_quita_la_opcion()
        Dim Pagina As New Sitio("opcionedit.aspx?mano=2")
        Assert.Contains(Tuple.Create("2-PASS", 10), Pagina.Opciones())
        ' Borrar removes the clicked bid's option and needs no points.
        Pagina.Clic("ibu_Pass", "rab_Tipo=Borrar")
        Assert.DoesNotContain(Pagina.Opciones(), Function(Opcion) Opcion.Item1 = "2-PASS")
    End Sub

    <Fact>
    Public Sub Otros_queda_una_vez_con_los_ultimos_puntos()
        Dim Pagina As New Sitio("opcionedit.aspx?mano=2")
        Pagina.Clic("ibu_Otros", "txt_Puntos=9")
        Pagina.Clic("ibu_Otros", "txt_Puntos=1")
        ' Assert.Single also fails if a second 2-Otro row was left behind by the first click.
        Assert.Equal(Tuple.Create("2-Otro", 1), Assert.Single(Pagina.Opciones(), Function(Opcion) Opcion.Item1 = "2-Otro"))
    End Sub

    <Fact>
    Public Sub Volver_lleva_a_la_lista_de_manos()
        Dim Pagina As New Sitio("opcionedit.aspx?mano=1")
        Pagina.Clic("btn_Volver")
        ' Clic takes Url from the final request after redirects, so it names the page the post
        ' ended on.
        Assert.Equal("rematelista.aspx", Pagina.Url)
    End Sub

    <Fact>
    Public Sub La_lista_enlaza_cada_mano_con_su_editor()
        Dim Lista As New Sitio("rematelista.aspx")
        Assert.Contains("href=""opcionedit.aspx?mano=1""", Lista.Html)
        ' The list must render each item's value as a link to that hand's editor.
        Assert.Contains("href=""opcionedit.aspx?mano=2""", Lista.Html)
    End Sub

    <Fact>
    Public Sub Reglas_del_remate_tras_NT_X_XX_y_cortado()
        ' Cut after 1NT: no level 1, every suit, X but not XX
        Dim Html As String = New Sitio("opcionedit.aspx?mano=2&remate=6").Html
        ' Cut after 1NT, no level-1 button is offered.
        Assert.DoesNotContain("name=""ibu_Nivel1""", Html)
        Assert.Contains("name=""ibu_Trebol""", Html)
        Assert.Contains("name=""ibu_Doblo""", Html)
        Assert.DoesNotContain("name=""ibu_Redoblo""", Html)
        ' Cut after X: XX but not X
        Html = New Sitio("opcionedit.aspx?mano=2&remate=7").Html
        Assert.Contains("name=""ibu_Redoblo""", Html)
        ' After X, only the redouble button is offered, not the double.
        Assert.DoesNotContain("name=""ibu_Doblo""", Html)
        ' The whole auction, after XX: neither; W opened, so S's column is empty
        Html = New Sitio("opcionedit.aspx?mano=2").Html
        ' Leer pads one blank cell for W's opening bid, then N and E complete the row.
        Assert.Contains("<td></td><td>1NT</td><td>X</td><td>XX</td>", Html)
        Assert.DoesNotContain("name=""ibu_Redoblo""", Html)
        Assert.DoesNotContain("name=""ibu_Doblo""", Html)
    End Sub

End Class
