Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports Bridge

Public Class Concurso_RemateLista
    Inherits System.Web.UI.Page

    Protected WithEvents bul_Manos As BulletedList
    Dim obj_Conexion As New cls_Coneccion

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim dad As New OleDbDataAdapter
        Dim dst As New DataSet
        dad.SelectCommand = New OleDbCommand
        dad.SelectCommand.Connection = obj_Conexion.Conexion
        ' Reads every hand id with no parameters, through the page's own connection rather than
        ' cls_Remate.
        dad.SelectCommand.CommandText = "SELECT man_ID FROM Mano ORDER BY man_ID"
        dad.Fill(dst)
        obj_Conexion.Cerrar()

        For Each dra As DataRow In dst.Tables(0).Rows
            ' Each item shows "Mano" and the id, and its value is that hand's editor URL, such as
            ' opcionedit.aspx?mano=2.
            bul_Manos.Items.Add(New ListItem("Mano " & dra.Item("man_ID"), "opcionedit.aspx?mano=" & dra.Item("man_ID")))
        Next

    End Sub

End Class
