Imports System.Configuration
Imports System.Data.OleDb

Namespace Bridge

    Public Class cls_Coneccion

        ''' <summary>
        ''' Built from the Bridge connection string when the object is created; Cerrar and
        ''' CerrarPanel both only close it, and nothing here opens it.
        ''' </summary>
        Public Conexion As New OleDbConnection(ConfigurationManager.ConnectionStrings("Bridge").ConnectionString)

        Public Sub Cerrar()
            Conexion.Close()
        End Sub

        Public Sub CerrarPanel()
            Conexion.Close()
        End Sub

    End Class

End Namespace
