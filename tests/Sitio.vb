Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

' A page of the running site, used as a browser would: open it, then click its controls
Public Class Sitio

    Shared ReadOnly Cliente As New HttpClient With {.BaseAddress = New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8081/"))}

    Public Url As String
    Public Html As String

    Public Sub New(ByVal Url As String)
        Me.Url = Url
        Html = Cliente.GetStringAsync(Url).Result
    End Sub

    ' Posts the form back as a browser does, with the fields the person changed ("name=value");
    ' a button is sent as its name and value, an ImageButton as NAME.x and NAME.y
    Public Sub Clic(ByVal Control As String, ByVal ParamArray Campos() As String)
        Dim Valores As New Dictionary(Of String, String)
        For Each Tag As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim Tipo As String = Atributo(Tag.Value, "type")
            If Tipo = "hidden" Or Tipo = "text" Or (Tipo = "radio" And Tag.Value.Contains("checked")) Or (Tipo = "submit" And Atributo(Tag.Value, "name") = Control) Then
                Valores(Atributo(Tag.Value, "name")) = Atributo(Tag.Value, "value")
            End If
        Next
        For Each Campo As String In Campos
            Valores(Campo.Substring(0, Campo.IndexOf("="))) = Campo.Substring(Campo.IndexOf("=") + 1)
        Next
        If Not Valores.ContainsKey(Control) Then
            Valores(Control & ".x") = "5"
            Valores(Control & ".y") = "5"
        End If
        Dim Respuesta As HttpResponseMessage = Cliente.PostAsync(Url, New FormUrlEncodedContent(Valores)).Result
        Url = Respuesta.RequestMessage.RequestUri.PathAndQuery.TrimStart("/"c)
        Html = Respuesta.Content.ReadAsStringAsync().Result
    End Sub

    ' The options listed in rab_Opciones, as they are shown: value and points
    Public Function Opciones() As List(Of Tuple(Of String, Integer))
        Opciones = New List(Of Tuple(Of String, Integer))
        For Each Opcion As Match In Regex.Matches(Html, "name=""rab_Opciones"" value=""([^""]*)"" /><label [^>]*>.*?\((-?\d+)\)</label>")
            Opciones.Add(Tuple.Create(Opcion.Groups(1).Value, CInt(Opcion.Groups(2).Value)))
        Next
    End Function

    Private Shared Function Atributo(ByVal Tag As String, ByVal Nombre As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Tag, " " & Nombre & "=""([^""]*)""").Groups(1).Value)
    End Function

End Class
