Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.SessionState
Imports Bridge
Imports System.Data
Imports System.Data.OleDb


Partial Class Concurso_OpcionEdit
    Inherits System.Web.UI.Page

    Implements IRequiresSessionState

    ''' <summary>
    ''' Shared helpers used throughout the page; MostrarPosibles opens its query on obj_Conexion and
    ''' closes it again, and obj_Remate does the bid reads, writes and drawing.
    ''' </summary>
    Dim obj_funciones As New cls_Funciones
    Dim obj_Conexion As New cls_Coneccion
    Dim obj_Remate As New cls_Remate


#Region "Usa"

#Region "General"

    ''' <summary>
    ''' Runs on every request, postbacks included, before the click handlers. It hides the previous
    ''' message, fills the option list, and rebuilds the bidding menu. It also draws the hand and
    ''' the auction for the first entry of Request.Params.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        lbl_Mensaje.Visible = False
        MostrarPosibles(Request("mano"), rab_Opciones, True)
        ' The level passed here is Val of the last character of the sender's id.
        Leer_Remate(Val(Microsoft.VisualBasic.Right(sender.id, 1)))
        obj_Remate.Mano(Request.Params(0), tbl_Mano)
        obj_Remate.Leer(Request.Params(0), tab_Remates, False, False)

    End Sub

#End Region

    ''' <summary>
    ''' Lists the stored options for one hand, highest pro_Puntos first. Mano is a Long, so only a
    ''' number can reach the concatenated SQL. Items are added only when the list is empty, which is
    ''' why callers clear rab_Opciones before reloading it.
    ''' </summary>
    Sub MostrarPosibles(ByVal Mano As Long, ByVal Lista As RadioButtonList, Optional ByVal Puntos As Boolean = False)

        Dim Ocm As OleDbCommand
        Dim dad As New OleDbDataAdapter
        Dim dst As New DataSet
        Ocm = New OleDbCommand
        With Ocm
            .Connection = obj_Conexion.Conexion
            .CommandText = "SELECT ProblemaRemateOpcion.* FROM ProblemaRemateOpcion WHERE man_ID = " & Mano & " ORDER BY pro_Puntos DESC"
            .CommandType = CommandType.Text
        End With
        dad.SelectCommand = Ocm
        dst.Tables.Clear()
        dad.Fill(dst)
        obj_Conexion.CerrarPanel()

        Dim dra As DataRow
        If Lista.Items.Count = 0 Then
            For Each dra In dst.Tables(0).Rows
                If Puntos Then
                    ' With Puntos the text gets the score appended, for example the bid image
                    ' followed by "(5)".
                    Lista.Items.Add(obj_Remate.Remate_Imagen(dra.Item("pro_Texto")) & "(" & dra.Item("pro_Puntos") & ")")
                Else
                    Lista.Items.Add(obj_Remate.Remate_Imagen(dra.Item("pro_Texto")))
                End If
                ' The value is the hand and the bid joined by a hyphen, such as "12-3NT".
                ' Grabar_Opcion later takes back the part after the first hyphen.
                Lista.Items(Lista.Items.Count - 1).Value = Mano & "-" & dra.Item("pro_Texto")
            Next
        End If
        obj_Conexion.Cerrar()
    End Sub

#End Region

#Region "Menu"

    ''' <summary>
    ''' Marks the clicked level button with a red border. ibu_Palo_Click later finds the chosen
    ''' level by looking for that red border. The level number is the id's last character, so
    ''' ibu_Nivel3 gives 3, and the menu is redrawn for it.
    ''' </summary>
    Private Sub ibu_Nivel_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibu_Nivel5.Click, ibu_Nivel4.Click, ibu_Nivel3.Click, ibu_Nivel2.Click, ibu_Nivel7.Click, ibu_Nivel6.Click, ibu_Nivel1.Click
        ' Resetting every level to silver first keeps at most one level red.
        Desmarcar_Nivel()

        With sender
            .BorderStyle = BorderStyle.Solid
            .BorderColor = Color.Red
        End With
        Leer_Remate(Val(Microsoft.VisualBasic.Right(sender.id, 1)))
    End Sub

    Private Sub Desmarcar_Nivel()

        ibu_Nivel1.BorderColor = Color.Silver
        ibu_Nivel2.BorderColor = Color.Silver
        ibu_Nivel3.BorderColor = Color.Silver
        ibu_Nivel4.BorderColor = Color.Silver
        ibu_Nivel5.BorderColor = Color.Silver
        ibu_Nivel6.BorderColor = Color.Silver
        ibu_Nivel7.BorderColor = Color.Silver

    End Sub

    ''' <summary>
    ''' Records a pass as the option text "PASS".
    ''' </summary>
    Private Sub ibu_Pass_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibu_Pass.Click

        Grabar_Opcion(Request("mano"), "PASS")

    End Sub

    ''' <summary>
    ''' Replays the hand's auction in the order Por_Mano returns it, stopping at the bid whose
    ''' rem_id equals the "remate" request value. This gives the last level and suit bid, which
    ''' doubles are still allowed, and a pass count.
    ''' </summary>
    Private Sub Leer_Remate(ByVal SeleccionNivel As Byte)

        Dim dst_Remate As DataSet
        Dim Nivel As Byte = 0       'Nivel donde debe esta el proximo remate
        Dim Palo As String = ""     'Palos que deben aparecer en el menu
        Dim Doblo As String = ""    'Palo que deben aparecer en el menu
        Dim Pass As Byte = 0        'Cantidad de PASS ahasta el momento
        Dim PC As String

        dst_Remate = obj_Remate.Por_Mano(Request("mano"))

        For Each dra As DataRow In dst_Remate.Tables(0).Rows
            If dra.Item("rem_id") = Request("remate") Then
                Exit For
            End If
            ' A bid that starts with a digit sets the level and suit. "2NT" gives Nivel 2 and Palo
            ' "NT", and a double becomes available again.
            If IsNumeric(Microsoft.VisualBasic.Left(dra.Item("rem_Texto"), 1)) Then
                Nivel = Microsoft.VisualBasic.Left(dra.Item("rem_Texto"), 1)
                Palo = Microsoft.VisualBasic.Right(dra.Item("rem_Texto"), Microsoft.VisualBasic.Len(dra.Item("rem_Texto")) - 1)
                Doblo = "X"
                PC = ""
            Else
                ' After "X" only a redouble is offered; after "XX" neither is.
                If dra.Item("rem_Texto") = "X" Then
                    Doblo = "XX"
                    PC = dra.Item("rem_PC")
                End If
                If dra.Item("rem_Texto") = "XX" Then Doblo = "No"
            End If
            If IsNumeric(Microsoft.VisualBasic.Left(dra.Item("rem_Texto"), 1)) Then PC = dra.Item("rem_PC")
            If dra.Item("rem_Texto") = "PASS" Then Pass = Pass + 1
        Next


        ' Once a higher level than the last bid is selected, any suit may follow. For example,
        ' after 2C with level 3 selected, Palo is cleared so all five suits show.
        If SeleccionNivel > Nivel Then Palo = ""
        Posibles_remates(Nivel, Palo, Doblo, Pass)

    End Sub

#End Region

#Region "Grabar Remate"

    ''' <summary>
    ''' Applies the action chosen in rab_Tipo to the clicked bid Texto. Adicionar stores it with the
    ''' typed points. Actualizar replaces the option selected in the list with Texto. Borrar deletes
    ''' Texto itself. Validation failures show lbl_Mensaje and write nothing.
    ''' </summary>
    Private Sub Grabar_Opcion(ByVal Mano As Long, ByVal Texto As String)

        Dim Accion As String
        Accion = rab_Tipo.SelectedItem.Value
        Dim Nuevo_rem_Texto As String

        If Accion = "Adicionar" Then
            If txt_Puntos.Text <> "" Then
                If IsNumeric(txt_Puntos.Text) Then
                    obj_Remate.AddPosible(Mano, Texto, CInt(txt_Puntos.Text))
                Else
                    lbl_Mensaje.Text = "Puntaje de la opcion debe ser un número"
                    lbl_Mensaje.Visible = True
                End If
            Else
                lbl_Mensaje.Text = "Debe ingresar el puntaje de la opcion"
                lbl_Mensaje.Visible = True
            End If
        ElseIf Accion = "Actualizar" Then
            If Not IsNothing(rab_Opciones.SelectedItem) Then
                ' InStr is 1-based, so Len minus the hyphen position is the length of the bid
                ' after it: "12-3NT" gives 6 - 3 = 3 characters, "3NT".
                Nuevo_rem_Texto = Microsoft.VisualBasic.Right(rab_Opciones.SelectedItem.Value, Microsoft.VisualBasic.Len(rab_Opciones.SelectedItem.Value) - InStr(rab_Opciones.SelectedItem.Value, "-"))
                If txt_Puntos.Text <> "" Then
                    If IsNumeric(txt_Puntos.Text) Then
                        ' The update is a delete of the old option followed by an insert of the
                        ' new bid with the new score.
                        obj_Remate.DelPosibleRemate(Mano, Nuevo_rem_Texto)
                        obj_Remate.AddPosible(Mano, Texto, CInt(txt_Puntos.Text))
                    Else
                        lbl_Mensaje.Text = "Puntaje de la opcion debe ser un número"
                        lbl_Mensaje.Visible = True
                    End If
                Else
                    lbl_Mensaje.Text = "Debe ingresar el puntaje de la opcion"
                    lbl_Mensaje.Visible = True
                End If
            Else
                lbl_Mensaje.Text = "Debe seleccionar una opcion para actualizar"
                lbl_Mensaje.Visible = True
            End If
        ElseIf Accion = "Borrar" Then
            obj_Remate.DelPosibleRemate(Mano, Texto)
        End If

        ' The list only refills when empty (see MostrarPosibles), so it is cleared first.
        ' Leer_Remate(0) never clears Palo, because 0 is not above any level.
        rab_Opciones.Items.Clear()
        Leer_Remate(0)
        MostrarPosibles(Request("mano"), rab_Opciones, True)


    End Sub

    ''' <summary>
    ''' Rotates the seat kept in Session through S, W, N, E and back to S. Any other value, or none,
    ''' is left unchanged.
    ''' </summary>
    Private Sub SumaCardinal()

        Dim PuntoCardinal As String = Session("PuntoCardinal")

        Select Case PuntoCardinal
            Case "S"
                Session("PuntoCardinal") = "W"
            Case "W"
                Session("PuntoCardinal") = "N"
            Case "N"
                Session("PuntoCardinal") = "E"
            Case "E"
                Session("PuntoCardinal") = "S"
        End Select

    End Sub

    Private Sub ibu_Palo_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibu_Pica.Click, ibu_Trebol.Click, ibu_NT.Click, ibu_Diamante.Click, ibu_Corazon.Click

        Dim Nivel As Integer = 0
        Dim Palo As String

        ' The level is whichever level button carries the red border set by ibu_Nivel_Click.
        ' Levels are checked from 1 upward and the first match wins.
        If Color.Red.Equals(ibu_Nivel1.BorderColor) Then
            Nivel = 1
        ElseIf Color.Red.Equals(ibu_Nivel2.BorderColor) Then
            Nivel = 2
        ElseIf Color.Red.Equals(ibu_Nivel3.BorderColor) Then
            Nivel = 3
        ElseIf Color.Red.Equals(ibu_Nivel4.BorderColor) Then
            Nivel = 4
        ElseIf Color.Red.Equals(ibu_Nivel5.BorderColor) Then
            Nivel = 5
        ElseIf Color.Red.Equals(ibu_Nivel6.BorderColor) Then
            Nivel = 6
        ElseIf Color.Red.Equals(ibu_Nivel7.BorderColor) Then
            Nivel = 7
        End If

        If Nivel <> 0 Then
            ' Strips the four-character "ibu_" prefix, so ibu_Corazon gives "Corazon". With level
            ' 3 that is stored as "3C".
            Palo = Microsoft.VisualBasic.Right(sender.id, Len(sender.id) - 4)
            ' Str puts a leading space before positive numbers, so Trim is needed to get "3"
            ' rather than " 3".
            If Palo = "Pica" Then Grabar_Opcion(Request("mano"), Trim(Str(Nivel)) & "P")
            If Palo = "Corazon" Then Grabar_Opcion(Request("mano"), Trim(Str(Nivel)) & "C")
            If Palo = "Diamante" Then Grabar_Opcion(Request("mano"), Trim(Str(Nivel)) & "D")
            If Palo = "Trebol" Then Grabar_Opcion(Request("mano"), Trim(Str(Nivel)) & "T")
            If Palo = "NT" Then Grabar_Opcion(Request("mano"), Trim(Str(Nivel)) & "NT")

            Desmarcar_Nivel()
        Else
            ' With no level highlighted, a suit click only redraws the menu.
            Leer_Remate(0)
        End If

    End Sub

    Private Sub ibu_Doblo_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibu_Doblo.Click, ibu_Redoblo.Click

        ' The same four-character prefix strip turns ibu_Doblo into "Doblo" and ibu_Redoblo into
        ' "Redoblo".
        Dim DobloRedoblo As String = Microsoft.VisualBasic.Right(sender.id, Len(sender.id) - 4)
        If DobloRedoblo = "Doblo" Then Grabar_Opcion(Request("mano"), "X")
        If DobloRedoblo = "Redoblo" Then Grabar_Opcion(Request("mano"), "XX")

    End Sub

#End Region

    ''' <summary>
    ''' Shows only the bids that can follow the last one. Levels below the current one are hidden.
    ''' At the current level, suits not ranking above the last suit are hidden, in the order T &lt;
    ''' D &lt; C &lt; P &lt; NT.
    ''' </summary>
    Sub Posibles_remates(ByVal Nivel As Byte, ByVal Palo As String, ByVal Doblo As String, ByVal CantPass As Integer)

        ' Level 7 is never hidden here.
        If Nivel > 1 Then ibu_Nivel1.Visible = False
        If Nivel > 2 Then ibu_Nivel2.Visible = False
        If Nivel > 3 Then ibu_Nivel3.Visible = False
        If Nivel > 4 Then ibu_Nivel4.Visible = False
        If Nivel > 5 Then ibu_Nivel5.Visible = False
        If Nivel > 6 Then ibu_Nivel6.Visible = False

        ibu_NT.Visible = True
        ibu_Pica.Visible = True
        ibu_Corazon.Visible = True
        ibu_Diamante.Visible = True
        ibu_Trebol.Visible = True

        Select Case Palo
            Case ""
                ibu_NT.Visible = True
                ibu_Pica.Visible = True
                ibu_Corazon.Visible = True
                ibu_Diamante.Visible = True
                ibu_Trebol.Visible = True
            ' Nothing outranks NT at the same level, so every suit stays visible but the current
            ' level button itself is hidden.
            Case "NT"
                ibu_NT.Visible = True
                ibu_Pica.Visible = True
                ibu_Corazon.Visible = True
                ibu_Diamante.Visible = True
                ibu_Trebol.Visible = True
                If Nivel = 1 Then ibu_Nivel1.Visible = False
                If Nivel = 2 Then ibu_Nivel2.Visible = False
                If Nivel = 3 Then ibu_Nivel3.Visible = False
                If Nivel = 4 Then ibu_Nivel4.Visible = False
                If Nivel = 5 Then ibu_Nivel5.Visible = False
                If Nivel = 6 Then ibu_Nivel6.Visible = False
            Case "P"
                ibu_Pica.Visible = False
                ibu_Corazon.Visible = False
                ibu_Diamante.Visible = False
                ibu_Trebol.Visible = False
            Case "C"
                ibu_Corazon.Visible = False
                ibu_Diamante.Visible = False
                ibu_Trebol.Visible = False
            ' For example, after 2D, Diamante and Trebol are hidden, leaving 2C, 2P and 2NT.
            Case "D"
                ibu_Diamante.Visible = False
                ibu_Trebol.Visible = False
            Case "T"
                ibu_Trebol.Visible = False

        End Select

        ' When Doblo is empty, as before any bid, both double buttons keep their current
        ' visibility.
        Select Case Doblo
            Case "X"
                ibu_Doblo.Visible = True
                ibu_Redoblo.Visible = False
            Case "XX"
                ibu_Doblo.Visible = False
                ibu_Redoblo.Visible = True
            Case "No"
                ibu_Doblo.Visible = False
                ibu_Redoblo.Visible = False
        End Select

        ibu_Pass.Visible = True

    End Sub

    Protected Sub btn_Volver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Volver.Click
        Response.Redirect("rematelista.aspx")
    End Sub

    ''' <summary>
    ''' Stores the catch-all option "Otro" with the typed points, replacing any earlier "Otro" for
    ''' the hand. Empty or non-numeric points do nothing and show no message.
    ''' </summary>
    Protected Sub ibu_Otros_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ibu_Otros.Click
        If txt_Puntos.Text <> "" Then
            If IsNumeric(txt_Puntos.Text) Then
                obj_Remate.DelPosibleRemate(Request("mano"), "Otro")
                obj_Remate.AddPosible(Request("mano"), "Otro", txt_Puntos.Text)
                rab_Opciones.Items.Clear()
                Leer_Remate(0)
                MostrarPosibles(Request("mano"), rab_Opciones, True)
            End If
        End If
    End Sub
End Class
