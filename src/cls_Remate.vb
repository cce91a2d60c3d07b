Imports System.Data.OleDb
Imports System.Web.UI.WebControls

Namespace Bridge

    Public Class cls_Remate

        Dim obj_Conexion As New cls_Coneccion

        ''' <summary>
        ''' Builds the command on the shared connection without opening it. OleDb binds each value
        ''' to the next ? mark in array order, so Valores must follow the order of the marks in Sql.
        ''' </summary>
        Private Function Comando(ByVal Sql As String, ByVal Valores() As Object) As OleDbCommand
            Comando = New OleDbCommand
            Comando.Connection = obj_Conexion.Conexion
            Comando.CommandText = Sql
            For Each Valor As Object In Valores
                Comando.Parameters.AddWithValue("?", Valor)
            Next
        End Function

        ''' <summary>
        ''' Fill opens a closed connection itself and closes it again, so no Open is needed here. An
        ''' empty Valores runs the query with no parameters.
        ''' </summary>
        Private Function Consultar(ByVal Sql As String, ByVal ParamArray Valores() As Object) As DataSet
            Dim dad As New OleDbDataAdapter
            Dim dst As New DataSet
            dad.SelectCommand = Comando(Sql, Valores)
            dad.Fill(dst)
            obj_Conexion.Cerrar()
            Return dst
        End Function

        ''' <summary>
        ''' ExecuteNonQuery, unlike Fill, needs the connection already open, so it is opened before
        ''' the statement and closed after it.
        ''' </summary>
        Private Sub Ejecutar(ByVal Sql As String, ByVal ParamArray Valores() As Object)
            obj_Conexion.Conexion.Open()
            Comando(Sql, Valores).ExecuteNonQuery()
            obj_Conexion.Cerrar()
        End Sub

        ''' <summary>
        ''' Ordering by rem_ID returns the bids in the order they were made, which Leer relies on to
        ''' lay out rows.
        ''' </summary>
        Public Function Por_Mano(ByVal Mano As Long) As DataSet
            Return Consultar("SELECT rem_ID, rem_Texto, rem_PC FROM Remate WHERE man_ID = ? ORDER BY rem_ID", Mano)
        End Function

        Public Sub AddPosible(ByVal Mano As Long, ByVal Texto As String, ByVal Puntos As Integer)
            Ejecutar("INSERT INTO ProblemaRemateOpcion (man_ID, pro_Texto, pro_Puntos) VALUES (?, ?, ?)", Mano, Texto, Puntos)
        End Sub

        Public Sub DelPosibleRemate(ByVal Mano As Long, ByVal Texto As String)
            Ejecutar("DELETE FROM ProblemaRemateOpcion WHERE man_ID = ? AND pro_Texto = ?", Mano, Texto)
        End Sub

        'Un remate de nivel y palo (1P, 3T) es su nivel y la imagen del palo; NT, PASS, X, XX y Otro su texto
        Public Function Remate_Imagen(ByVal Texto As String) As String
            ' For example, "3T" has length 2, a numeric first character and T in TDCP, so it
            ' becomes 3 plus the T image. "NT" fails the numeric test and "1NT" fails the length
            ' test, so both come back unchanged.
            If Len(Texto) = 2 And IsNumeric(Left(Texto, 1)) And InStr("TDCP", Right(Texto, 1)) > 0 Then
                Return Left(Texto, 1) & Palo_Imagen(Right(Texto, 1))
            End If
            Return Texto
        End Function

        Private Function Palo_Imagen(ByVal Palo As String) As String
            Return "<img src=""images/" & Palo & ".svg"" alt=""" & Palo & """ />"
        End Function

        Public Sub Mano(ByVal Mano As Long, ByVal Tabla As Table)
            ' Takes the hand's first row; an id with no row makes Rows(0) throw.
            Dim dra As DataRow = Consultar("SELECT * FROM Mano WHERE man_ID = ?", Mano).Tables(0).Rows(0)
            For Each Palo As String In New String() {"P", "C", "D", "T"}
                ' Adds one row per letter, in P, C, D, T order, holding that letter's image and
                ' the man_ column named by the letter, such as man_P.
                Fila(Tabla, Palo_Imagen(Palo), dra.Item("man_" & Palo))
            Next
        End Sub

        'Las columnas de los puntos cardinales en el orden en que se remata: S, W, N, E
        Public Sub Leer(ByVal Mano As Long, ByVal Tabla As Table, ByVal ConEnlaces As Boolean, ByVal Editable As Boolean)
            Dim Celdas As New List(Of String)
            Fila(Tabla, "S", "W", "N", "E")
            For Each dra As DataRow In Por_Mano(Mano).Tables(0).Rows
                ' Pads with blank cells until the bid reaches its seat's column, since InStr gives
                ' 1 to 4. A first bid by W (2) gets one blank before it. A seat not in SWNE gives
                ' 0 and no padding.
                Do While Celdas.Count < InStr("SWNE", dra.Item("rem_PC")) - 1
                    Celdas.Add("")
                Loop
                Celdas.Add(Remate_Imagen(dra.Item("rem_Texto")))
                ' Four cells flush a row; for hand 2, the blank, 1NT, X and XX fill the first row.
                If Celdas.Count = 4 Then
                    Fila(Tabla, Celdas.ToArray())
                    Celdas.Clear()
                End If
            Next
            ' Emits a short last row when bidding stops mid-round; no bids leaves only the header.
            If Celdas.Count > 0 Then Fila(Tabla, Celdas.ToArray())
        End Sub

        Private Sub Fila(ByVal Tabla As Table, ByVal ParamArray Textos() As String)
            Dim Row As New TableRow
            For Each Texto As String In Textos
                ' TableCell.Text is rendered without HTML encoding, which lets the img markup
                ' reach the page.
                Row.Cells.Add(New TableCell With {.Text = Texto})
            Next
            Tabla.Rows.Add(Row)
        End Sub

    End Class

End Namespace
