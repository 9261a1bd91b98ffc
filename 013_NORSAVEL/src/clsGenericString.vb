''' <summary>
''' Wraps a single string in a mutable object through GenericString; the value stays Nothing until
''' it is set.
''' </summary>
Friend Class clsGenericString

    Private Const mstr_MODULE_NAME As String = "clsGenericString"

    Private mstrGenericString As String

    Public Property GenericString() As String
        Get
            GenericString = mstrGenericString
        End Get
        Set(ByVal Value As String)
            mstrGenericString = Value
        End Set
    End Property

End Class
