Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports TALMEVIK1617DAEOY.clsQTACDA

Partial Public Class clsQTACBL

#Region " Variable objects "

#End Region

#Region " Functions "

#Region " Exportation "


#End Region

#Region " Paye "

    Public Function TorteTecSelectPayAbovePK(ByVal vlngFields As TorteTecFieldSelectionEnum, ByRef rcolEntities As Object, ByVal vlngPK As Integer, ByVal vlngPKEmployee As Integer) As Boolean
        'DESCRIPTION:   This function will select the Pays of an employee in tblPay in TorteTec
        '               whose Primary Key is above a given Pay
        'ARGUMENTS:     vlngFields - Fields to be returned from tblPay
        '               rcolEntities - Collection of entities to be populated
        '               (vlngPK - Pay table Primary Key)
        '               (vlngPKEmployee - Employee table Primary Key)
        'RETURNS:       True - SUCCESS
        '               False - FAILURE
        '------------------------------------------------------------
        Dim lrsPayDetails As ADODB.Recordset
        Dim lcmdDelete As ADODB.Command
        Dim lstrSQL As String
        Dim lblnSuccess As Boolean

        On Error GoTo FunctionFail

        ' Create command object and set properties
        lcmdDelete = New ADODB.Command
        lcmdDelete.CommandTimeout = TimeDelay
        With lcmdDelete
            .ActiveConnection = mcnnTorteTec
            .CommandType = ADODB.CommandTypeEnum.adCmdText

            ' Build SQL string
            lstrSQL = "SELECT * " & _
                    "FROM " & gcTBLPay & " " & _
                    "WHERE " & gcTBLPayPK & " > " & vlngPK & " AND " & _
                    gcTBLPayFKEmployee & " = " & vlngPKEmployee
            ' The test is strictly greater-than, so the pay at vlngPK is left out. For example,
            ' vlngPK = 120 returns pays 121 and up for this employee only.
            .CommandText = lstrSQL
        End With


        ' Create and populate recordset with info on the requested pays
        lrsPayDetails = New ADODB.Recordset
        With lrsPayDetails
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With
        lblnSuccess = mobjTalmevikDA.TalmevikGetRecordset(lcmdDelete, lrsPayDetails, 1)
        lcmdDelete = Nothing

        ' Export recordset to collection if found
        If lblnSuccess = True Then
            ' The collection is filled only if the recordset was fetched; otherwise False is
            ' returned and rcolEntities is left untouched.
            lblnSuccess = CopyRstToCollForPay(lrsPayDetails, rcolEntities)
        End If
        lrsPayDetails = Nothing

        ' Return success value
        TorteTecSelectPayAbovePK = lblnSuccess
        ' Without this exit, a successful call would fall into the error handler.
        Exit Function

FunctionFail:
        With Err()
            ' Only errors whose source is this application take the routine's name; errors from
            ' ADODB or the data layer keep their own source.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.TorteTecSelectPayAbovePK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region



#End Region



#Region " Private routines "

#End Region



#Region " Flowcharting "


#End Region

End Class
