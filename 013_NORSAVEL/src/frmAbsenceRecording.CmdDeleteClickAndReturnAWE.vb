' Holds the delete button handler and the average-weekly-earnings prompt for the absence recording
' form. The delete handler uses the focused list row's text to pick one of four absence kinds. It
' removes the row from the matching in-memory collection and, when the row is already stored,
' deletes it from the database and writes an audit record. It then rebuilds the list and edit
' line. If the delete succeeded, it compares the employee's leave start with the start of the
' latest eligible pay period and may flag the employee for a fresh pay run. ReturnAWE asks the
' user for average weekly earnings, but only when a new record is being inserted for an employee
' who has a single pay record.
Option Strict Off
Option Explicit On

Imports GalneRen.Generic
Imports GalneRen.Generic.Constants
Imports VELRERIX
Imports NORSAVELDAL
Imports VELRERIX.clsTemplateErrors
Imports Microsoft.Office.Interop
Partial Friend Class frmAbsenceRecording
    Inherits System.Windows.Forms.Form

#Region "Class Constants"
    ''' <summary>
    ''' List item text that routes a deletion to the shared collection and the EmployeeSharedPL
    ''' entity.
    ''' </summary>
    Private Const mstr_ShPP As String = "ShPP"
#End Region

#Region "Declarations"
#End Region

#Region "Private Event Procedures"
    ''' <summary>
    ''' SubItems(1).Tag holds the key into the form's in-memory collection. SubItems(2).Tag holds
    ''' the database key, where -1 marks a row that was never stored. Errors are caught by ErrLabel
    ''' and shown to the user rather than raised.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        On Error GoTo ErrLabel
        Dim bolOK As Boolean
        Dim datEmployeeLeaveStart As Date
        Dim lngPKEmployeePPId As Integer
        Dim lngFKIP As Integer
        Dim datLeaveStart As Date
        Dim datLeaveStartDate As Date
        Dim lngFKEmployeeSMP As Integer
        Dim objEmployeeSAP As clsEmployeeSAP
        Dim objEmployeeSMP As clsEmployeeSMP
        Dim objEmployeeSPP As clsEmployeeSPP
        Dim objEmployeeShPL As clsEmployeeSharedPL

        ' With an empty list the key stays 0 and the focused-item check is skipped.
        If lvwAbsence.Items.Count > 0 Then
            If lvwAbsence.FocusedItem Is Nothing Then
                DisplayValidationMessage("You must select an item to delete.")
                Exit Sub
            End If

            lngPKEmployeePPId = CInt(lvwAbsence.FocusedItem.SubItems(1).Tag)
        End If

        ' A blank masked box is swapped for the default column date so the later Julian comparison
        ' always has a real date.
        If mecLeaveStart.Text <> DateEmpty() Then
            datEmployeeLeaveStart = CDate(mecLeaveStart.Text)
        Else
            datEmployeeLeaveStart = clsDefaultColumnValues.dtm_DEFAULT_VALUE
        End If

        Dim intUpperBound As Integer
        Dim objOldEmployeePP As clsEmployeeSAPs
        Dim objOldSharedEmployeePL As clsEmployeeSharedPLs
        Dim objOldEmployeeSMP As clsEmployeeSMPs
        Dim objOldEmployeeSPP As clsEmployeeSPPs

        ' bolOK is still False on entry to each branch, so the branch body always runs. Afterwards
        ' bolOK ends True only if the database delete succeeded; an unsaved row leaves it False
        ' and skips the pay check.
        Select Case lvwAbsence.FocusedItem.Text
            Case "SAP"
                lngFKIP = CInt(lvwAbsence.FocusedItem.SubItems(2).Tag)
                If Not bolOK Then
                    ' Removing from the collection first keeps memory in step with the list even
                    ' when no database row exists.
                    mcolEmployeeSAPs.Remove(lngPKEmployeePPId)

                    If Not lngFKIP = -1 Then
                        objOldEmployeePP = New clsEmployeeSAPs

                        ' The key selects a single row, so Item(1) is the record to delete.
                        bolOK = gobjVELRERIX.TorteTecSelectEntity("EmployeeSAP", lngFKIP, objOldEmployeePP)

                        objEmployeeSAP = objOldEmployeePP.Item(1)

                        bolOK = gobjVELRERIX.TorteTecDeleteEntity("EmployeeSAP", objEmployeeSAP)

                        InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** DELETE Employee SAP Record ", "", "", gobjGlobalData.CurrentUser.UserName, False)
                    End If

                    ' All three refreshes run whether or not a database row was deleted, so the
                    ' screen reflects the removal either way.
                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If

            Case "SMP"

                lngFKEmployeeSMP = CInt(lvwAbsence.FocusedItem.SubItems(2).Tag)
                If Not bolOK Then
                    mcolEmployeeSMPs.Remove(lngPKEmployeePPId)

                    ' A -1 key means the row was only added on screen, so nothing needs deleting
                    ' from the database or auditing.
                    If Not lngFKEmployeeSMP = -1 Then      ' deleting an existing Employee SMP	
                        objOldEmployeeSMP = New clsEmployeeSMPs
                        bolOK = gobjVELRERIX.TorteTecSelectEntity("EmployeeSMP", lngFKEmployeeSMP, objOldEmployeeSMP)

                        objEmployeeSMP = objOldEmployeeSMP.Item(1)

                        bolOK = gobjVELRERIX.TorteTecDeleteEntity("EmployeeSMP", objEmployeeSMP)

                        InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** DELETE Employee SMP Record.", "", "", gobjGlobalData.CurrentUser.UserName, False)
                    End If

                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If

            Case "SPP"
                lngFKIP = CInt(lvwAbsence.FocusedItem.SubItems(2).Tag)
                If Not bolOK Then
                    mcolEmployeeSPPs.Remove(lngPKEmployeePPId)

                    If Not lngFKIP = -1 Then
                        objOldEmployeeSPP = New clsEmployeeSPPs

                        bolOK = gobjVELRERIX.TorteTecSelectEntity("EmployeeSPP", lngFKIP, objOldEmployeeSPP)

                        objEmployeeSPP = objOldEmployeeSPP.Item(1)

                        bolOK = gobjVELRERIX.TorteTecDeleteEntity("EmployeeSPP", objEmployeeSPP)

                        InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** DELETE Employee OSPP Record ", "", "", gobjGlobalData.CurrentUser.UserName, False)
                    End If

                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If

            Case mstr_ShPP
                lngFKIP = CInt(lvwAbsence.FocusedItem.SubItems(2).Tag)
                If Not bolOK Then
                    mcolEmployeeShPLs.Remove(lngPKEmployeePPId)

                    If Not lngFKIP = -1 Then      ' deleting an existing employee Shared PP	
                        objOldSharedEmployeePL = New clsEmployeeSharedPLs

                        bolOK = gobjVELRERIX.TorteTecSelectEntity("EmployeeSharedPL", lngFKIP, objOldSharedEmployeePL)

                        objEmployeeShPL = objOldSharedEmployeePL.Item(1)

                        bolOK = gobjVELRERIX.TorteTecDeleteEntity("EmployeeSharedPL", objEmployeeShPL)

                        InsertAuditRecord(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee, "*** DELETE Employee ShPP Record ", "", "", gobjGlobalData.CurrentUser.UserName, False)
                    End If

                    PopulateAbsenceListView()
                    ClearEditLineAbsence()
                    PopulateCurrentAbsence()
                End If

        End Select

        ' Runs only after a successful database delete, to check whether the change reaches into a
        ' pay period already in progress.
        If bolOK Then
            Dim colPays As clsPays
            Dim colLUPayFrequencies As clsLUPayFrequencys

            colPays = New clsPays
            If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, colPays) Then
                ' Walks pay records from the newest down and stops at the first one whose status
                ' is neither 3 nor 4 and whose pay frequency lookup succeeds.
                For intUpperBound = colPays.Count To 1 Step -1
                    ' Need last Pay record that is not closed or open and pay.
                    If colPays(intUpperBound).PayStatus <> 4 And colPays(intUpperBound).PayStatus <> 3 Then
                        colLUPayFrequencies = New clsLUPayFrequencys
                        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", colPays(intUpperBound).FKLUPayFrequency, colLUPayFrequencies) Then

                            ' Match the LeaveStart with the Pay Week or Month according to the Pay Frequency.
                            RetrieveLeaveStartDate(datLeaveStart, colPays(intUpperBound).PayWM, colLUPayFrequencies(1).PayFrequency, datLeaveStartDate)

                            Exit For
                        End If
                    End If
                Next intUpperBound
            End If

            ' A warning is shown and the employee updated when the employee leave start is on or
            ' before datLeaveStart. For example, equal dates give equal Julian values, so the "not
            ' greater" test passes.
            If Not (CDate2Julian(CDate(FormatString(CStr(datEmployeeLeaveStart), "dd/MM/yyyy"))) > CDate2Julian(CDate(FormatString(CStr(datLeaveStart), "dd/MM/yyyy")))) Then
                DisplayInformationMessage("Changing Employee status data on this screen will force an OPEN AND PAY," & System.Environment.NewLine & "losing pay details already input for this period.")
                ' Writing the employee back persists the new status. The tree view is then rebuilt
                ' so the main form shows it.
                gobjGlobalData.CurrentEmployee.LastPayStatus = 5
                bolOK = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
                frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
            End If
        End If


        ' Reached only on the normal path, so the delete and refresh leave the form with no
        ' pending changes.
        Me.Dirty = False
        Exit Sub

ErrLabel:
        With Err()
            ' Errors raised with source NORSAVEL are relabelled with a method name before display;
            ' other sources keep their own.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.cmdDelete_Click"
            Call DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Returns 0 unless every condition holds: insert mode, exactly one pay record for the
    ''' employee, a successful EmployeeBF lookup by foreign key, and a numeric entry in the input
    ''' box.
    ''' </summary>
    Private Function ReturnAWE() As Double
        Dim colEmployeeBF As New clsEmployeeBFs
        Dim colPays As New clsPays
        ' Zero is the fallback for a cancelled box, which returns an empty string and fails
        ' IsNumeric, and for any non-numeric text.
        Dim dblAWE As Double = CDbl("0.00")
        On Error GoTo ErrLabel

        Dim strNewAWE As String

        If Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then

            If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, colPays) Then
                If colPays.Count = 1 Then
                    If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, colEmployeeBF, "") Then
                        strNewAWE = InputBox("Enter Average Weekly Earnings.")
                        If IsNumeric(strNewAWE) Then
                            ' Rounds to five decimal places through text, so an entry of
                            ' 123.456789 becomes 123.45679.
                            dblAWE = CDbl(Strings.Format(CDbl(strNewAWE), "0.00000"))
                        End If
                    End If
                End If    ' If colPAys.Count = 1 Then
            End If    ' If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, colPays) Then
        End If    ' If Me.ModificationMode =

        ReturnAWE = dblAWE

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.ReturnAWE"
            ' Unlike the click handler, errors here are raised again so the caller decides how to
            ' report them.
            Call .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#End Region

End Class
