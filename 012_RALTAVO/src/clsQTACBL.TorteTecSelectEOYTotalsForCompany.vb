Option Strict Off
Option Explicit On

Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    'UPGRADE_WARNING: Change return type of function TorteTecSelectEOYTotalsForCompany from boolean to boolean, array, UDT or rectangular array.
    Public Function TorteTecSelectEOYTotalsForCompany(ByVal vlngFKCompany As Integer, ByVal vlngMonthNumber As Integer, ByRef rcolEOYTotals As clsEoytotals) As Boolean
        On Error GoTo RaiseError

        Dim blnOK As Boolean
        Dim mrstData As ADODB.Recordset
        Dim mcmdData As ADODB.Command

        mrstData = New ADODB.Recordset
        With mrstData
            .CursorLocation = Me.CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        mcmdData = New ADODB.Command
        mcmdData.CommandTimeout = TimeDelay
        With mcmdData
            .let_ActiveConnection((mcnnTorteTec))
            .CommandText = "qrySelectEOYTotalsForCompany"
            .CommandType = ADODB.CommandTypeEnum.adCmdStoredProc
            ' Parameters are appended month first, then company. Keep this order when adding or
            ' changing parameters.
            .Parameters.Append(.CreateParameter("lngMonthNumber:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngMonthNumber))
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vlngFKCompany))
        End With

        'Use the DataAccess class to get a recordset from the command object
        blnOK = mobjQtacDA.QtacGetRecordset(mcmdData, mrstData, 1)

        ' The copy runs only when the fetch worked. Otherwise False is returned and rcolEOYTotals
        ' is not touched here.
        If blnOK = True Then
            blnOK = CopyRstToCollForEOYTotal(mrstData, rcolEOYTotals)
        End If

ExitProc:
        'UPGRADE_NOTE: Object mcmdData may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcmdData = Nothing
        'UPGRADE_NOTE: Object mrstData may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mrstData = Nothing

        TorteTecSelectEOYTotalsForCompany = blnOK
        Exit Function

RaiseError:
        With Err
            ' Only an error whose source is still the application title gets this method's name. A
            ' source set further down is kept, so the first origin survives.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectEOYTotalsForCompany"
            End If
            ' Raising again hands the error to the caller. A failure here never comes back as
            ' False; False only means the fetch or the copy reported failure.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
