''' <summary>
''' The kinds of the employee screens' masked edit box (date, start, finish and effective date,
''' phone number), which frmEmployeeChanges passes to SelectMaskedEditText as the current tab
''' number. Nothing places the box itself, so only its kinds are held here.
''' </summary>
Public Class ucMaskEdit2

    Public Const qgemDate As Integer = 0
    Public Const qgemStartDate As Integer = 1
    Public Const qgemFinishDate As Integer = 2
    Public Const qgemEffectiveDate As Integer = 3
    Public Const qgemPhoneNo As Integer = 4

End Class
