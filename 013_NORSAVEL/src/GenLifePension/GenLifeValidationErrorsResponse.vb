' Groups per-field validation errors under one correlation id, and each error locates itself by
' provider, employer, group, subgroup and employee.
Namespace GenLifePension
Public Class GenLifeValidationErrorsResponse
    Public aeCorrelationId As String
    ''' <summary>
    ''' This list is Nothing until it is assigned, so check it before iterating.
    ''' </summary>
    Public errors As List(Of GenLifeValidationError)
End Class

Public Class GenLifeValidationError
    Public provider As String
    Public employer As String
    Public group As String
    Public subgroup As String
    Public employee As String
    Public field As String
    Public value As String
    Public type As String
    Public message As String
End Class
End Namespace
