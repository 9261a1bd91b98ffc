' Plain holder of an authentication result's tokens, scope and resource server address, with no
' logic.
Namespace GenLifePension
Public Class GenLifeAuthenticationResponse
    Public strAccessToken As String
    Public strTokenType As String
    Public strRefreshToken As String
    Public intExpiresInSeconds As Integer
    Public strScope As String
    Public strResourceServerURI As String
End Class
End Namespace
