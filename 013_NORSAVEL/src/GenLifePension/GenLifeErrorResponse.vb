' Plain holder pairing an error code string with its description, with no logic.
Namespace GenLifePension
Public Class GenLifeErrorResponse
    Public strError As String
    Public strErrorDescription As String
End Class
End Namespace
