Namespace Bridge

    ''' <summary>
    ''' An empty class: it declares no members of its own.
    ''' </summary>
    Public Class cls_Funciones
    End Class

End Namespace
