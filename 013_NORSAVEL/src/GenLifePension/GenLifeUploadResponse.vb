' Upload result holder keeping the correlation id, status and both timestamps as plain strings.
Namespace GenLifePension
Public Class GenLifeUploadResponse
    Public strAeCorrelationId As String
    Public strStatus As String
    Public strAeTimestamp As String
    Public strSuccessTimestamp As String
End Class
End Namespace
