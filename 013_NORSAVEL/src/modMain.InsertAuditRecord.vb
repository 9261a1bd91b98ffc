' Builds an audit entity for one company and employee, stamped with today's date and the current
' time, and passes it to gobjVELRERIX.TorteTecInsertEntity for the "Audit" table, returning that
' call's result. Any error is re-raised to the caller.
Option Strict Off
Option Explicit On

Imports DORVAVO.clsQTACDAL
Imports BRASAVEL
Imports NORMEVEX
Imports GalneRen1718.clsCrystalHelper
Imports GalneRen1718.clsShared
Imports SolviDex.clsHMRCRemittance
Imports SysaVio.clsReenrolment
Imports VELRERIX
Imports VELRERIX.clsQTACBL
Imports TelreNia1718
Imports Microsoft.Office.Interop

Partial Module modMain

    Public Function InsertAuditRecord(ByVal vlngFKCompany As Integer, ByVal vlngFKEmployee As Integer, ByVal vstrChangeDescription As String, ByVal vstrOldValue As String, ByVal vstrNewValue As String, ByVal vstrUserName As String, Optional ByVal vblnProcessing As Boolean = False) As Boolean
        'Purpose :  This function inserts record in Audit table.
        On Error GoTo LocalError

        Dim strDate As Date = Today

        ' Len returns 0 for both Nothing and empty, so no user-name suffix is added then.
        If Len(vstrUserName) > 0 Then
            vstrChangeDescription = vstrChangeDescription & " - User Name : " & vstrUserName

        End If

        Dim objAudit = New VELRERIX.clsAudit
        With objAudit
            .FKCompany = vlngFKCompany
            .FKEmployee = vlngFKEmployee
            .DateChanged = strDate
            .TimeChanged = TimeOfDay
            ' Right keeps the last 255 characters, so the appended user name survives while a long
            ' description loses its start; a 300-character text keeps characters 46 to 300.
            .ChangeDescription = Right(vstrChangeDescription, 255)
            .OldValue = Left(vstrOldValue, 255)
            .NewValue = Left(vstrNewValue, 255)
            .Processing = vblnProcessing
        End With

        InsertAuditRecord = gobjVELRERIX.TorteTecInsertEntity("Audit", objAudit, -1)


        Exit Function

LocalError:
        With Err
            ' Only errors whose source is this project get relabelled with the method name; others
            ' keep their original source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.InsertAuditRecord"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function

End Module
