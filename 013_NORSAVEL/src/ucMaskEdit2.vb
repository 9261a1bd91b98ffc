''' <summary>
''' Masked edit box used on the employee screens. MaskType picks the edit mask: the date kinds
''' (qgemDate, qgemStartDate, qgemFinishDate, qgemEffectiveDate) take the date mask, qgemPhoneNo
''' takes free text. The same values are passed to SelectMaskedEditText as the current tab number.
''' </summary>
Public Class ucMaskEdit2

    Public Const qgemDate As Integer = 0
    Public Const qgemStartDate As Integer = 1
    Public Const qgemFinishDate As Integer = 2
    Public Const qgemEffectiveDate As Integer = 3
    Public Const qgemPhoneNo As Integer = 4

    Private mintMaskType As Integer = qgemDate

    Public Property MaskType() As Integer
        Get
            Return mintMaskType
        End Get
        Set(ByVal Value As Integer)
            mintMaskType = Value
            If Value = qgemPhoneNo Then
                mecEdit.Mask = ""
            Else
                mecEdit.Mask = DateMask()
            End If
        End Set
    End Property

    Public Overrides Property Text() As String
        Get
            Return mecEdit.Text
        End Get
        Set(ByVal Value As String)
            mecEdit.Text = Value
        End Set
    End Property

    Private Sub mecEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecEdit.Enter
        SelectMaskedEditText(mecEdit, mintMaskType)
    End Sub

    Private Sub mecEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecEdit.TextChanged
        OnTextChanged(e)
    End Sub

End Class
