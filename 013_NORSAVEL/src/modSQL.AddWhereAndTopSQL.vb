' Helpers that edit report SQL text. AddWhereSQL passes each comma-separated selection code held
' in gObjReportValues to BuildWhereSQL, which builds conditions into the caller's where string.
' AddTopSQl rewrites a query's leading keyword to cap the row count. GetPaymentMethod picks a
' payment method name from the report id. ReplaceFunctionSQL wraps a query as a table function
' body and runs it on the given connection. Each routine re-raises errors, naming itself as the
' source when the source was the assembly.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Module modSQL
    Public Function AddWhereSQL(ByRef rstrWhere As String, ByVal vstrSQl As String) As Boolean
        'Purpose    :   This function is used to add the where condition
        '               onto the constructed SQL statement

        On Error GoTo ErrLabel

        Dim pstrTempSelectionCode As String
        Dim pstrCodeToPass As String

        pstrTempSelectionCode = gObjReportValues.SelectionCode

        ' The loop ends only when this string is empty, so GetNextStr must remove each code it
        ' returns from it.
        While Len(pstrTempSelectionCode) <> 0
            pstrCodeToPass = GetNextStr(pstrTempSelectionCode, ",")
            BuildWhereSQL(rstrWhere, pstrCodeToPass, vstrSQl)
        End While

        ' True also results when rstrWhere already held text on entry, even if no code added
        ' anything.
        If Len(rstrWhere) > 0 Then
            AddWhereSQL = True
        End If

        Exit Function
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.AddWhereSQL"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function AddTopSQl(ByRef rstrSQl As String, ByVal vlngRecordCount As Integer) As Boolean

        On Error GoTo ErrLabel

        AddTopSQl = False

        If vlngRecordCount > 0 Then
            ' This drops the first seven characters, the length of "SELECT ", so the input must
            ' start with exactly that. For example, "SELECT a FROM t" with 5 becomes "SELECT TOP 5
            ' a FROM t". A count of zero or less leaves the SQL unchanged and returns False.
            rstrSQl = "SELECT TOP " & CStr(vlngRecordCount) & " " & Right(rstrSQl, Len(rstrSQl) - 7)
            AddTopSQl = True
        End If

        Exit Function
ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.AddTopSQl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Private Function GetPaymentMethod(ByRef rstrPayMeth As String) As Boolean

        On Error GoTo ErrLabel

        GetPaymentMethod = False

        ' Any other report id leaves rstrPayMeth as it was.
        Select Case gObjReportValues.ReportId
            Case 37
                rstrPayMeth = "Telepay"
            Case 36
                rstrPayMeth = "Faxpay"
            Case 23
                rstrPayMeth = "Autopay"
        End Select

        Exit Function

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.GetPaymentMethod"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Private Function ReplaceFunctionSQL(ByVal vstrQueryName As String, ByVal vstrSQl As String, ByRef rcnn As ADODB.Connection) As Boolean

        'Purpose    :   This function is used to redefine the named
        '               table function with the given query

        Dim pcmd As ADODB.Command
        Dim pblnResult As Boolean
        Dim pstrDatabaseName As String = ""
        Dim pstrDatabasePath As String = ""
        Dim pstrDataSource As String = ""


        On Error GoTo ErrLabel

        pblnResult = GetDatabaseName(pstrDatabaseName)
        If pblnResult = True Then
            pblnResult = GetDatabasePath(pstrDatabasePath)
        End If

        pblnResult = GetDataSource(pstrDataSource)

        pstrDatabaseName = Replace(pstrDatabaseName, ".mdf", "")

        pcmd = New ADODB.Command

        With pcmd
            .ActiveConnection = rcnn
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            ' Doubling "]" keeps the name inside its brackets. The function takes no parameters,
            ' so vstrSQl must be a single query fit to be returned as a table.
            vstrSQl = "ALTER FUNCTION [dbo].[" & Replace(vstrQueryName, "]", "]]") & "] " + vbNewLine & "(" + vbNewLine & ")" + vbNewLine & "RETURNS Table" + vbNewLine + "AS" + vbNewLine + "RETURN" + vbNewLine + vstrSQl

            .CommandText = vstrSQl
            .Execute()
        End With

        ' Returning here keeps control from falling into the error handler.
        Return True

ErrLabel:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modSQL.ReplaceFunctionSQL"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
End Module
