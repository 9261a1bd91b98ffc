''' <summary>
''' Just a simplistic data structure to hold a value and an id to be used with the combo box
''' </summary>
Public Class DataItem
    Private _id As String
    Private _value As String

    Public Sub New(id As String, value As String)
        _id = id
        _value = value
    End Sub

    Public ReadOnly Property ID As String
        Get
            Return _id
        End Get
    End Property

    Public ReadOnly Property Value As String
        Get
            Return _value
        End Get
    End Property

    ''' <summary>
    ''' A ComboBox with no DisplayMember shows each item's ToString, so the list displays Value and
    ''' keeps ID hidden.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Value
    End Function

End Class
