' Sets up the employee form's postponement date picker and its no-postponement checkbox, choosing
' a path by company settings, the transitional-period checkbox and whether the form is inserting
' or editing. PopulatePostponementDate hands the controls to a clsDateTimePicker helper, which
' fills them from the company, the join date and the pay frequency, or from a stored or freshly
' built employee row. The insert path then calls PostponementChangeWarning, which compares the new
' date with the form's PreSavePostponementDate field. Errors are re-raised to the caller rather
' than reported as a False result.
Imports System.Data.SqlClient
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modFormManagement
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modEnums
Imports BRASAVEL
Imports NORMEVEX
Imports DORVAVO
Imports DORVAVO.Datasets.Standard

Partial Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Methods and Functions"
    Private Function PopulatePostponementDate(ByVal vlngFKLUPayFrequency As Long) As Boolean

        Dim vblnPostpone As Boolean
        Dim vblnUseExistingSchemeDates As Boolean = False
        Dim vblnNoPostponement As Boolean = False
        Dim vblnFoundEmployeeRecord As Boolean = False
        Dim vrowEmployee As dstEmployee.tblEmployeeRow
        Dim vdtblEmployee As dstEmployee.tblEmployeeDataTable
        Dim vdtmDateOfBirth As Date
        Dim vcolMessages As List(Of clsBLLMessage)

        Dim clsSchemeDtPickers As New clsDateTimePicker
        Dim clsEmployee As New clsEmployee

        vdtblEmployee = New dstEmployee.tblEmployeeDataTable
        vcolMessages = New List(Of clsBLLMessage)

        vdtmDateOfBirth = Nothing
        vblnPostpone = True

        On Error GoTo PROC_ERR

        clsSchemeDtPickers.cbNoPostponement = chkNoPostponement
        clsSchemeDtPickers.dtpControl = dtpPostponement

        ' Both conditions are always evaluated because And does not short-circuit; the picker is
        ' only filled when the company's duty start is later than the default sentinel date and
        ' the assessment flag is on.
        If gobjGlobalData.CurrentCompany.DutyStart > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And _
           gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers Then

            ' An empty masked join date maps to the default sentinel date, so later date
            ' comparisons still have a value.
            If mecDateJoined.Text = DateEmpty() Then
                vdtmDateOfBirth = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
            Else
                ' Text that cannot be converted throws here, and On Error sends that exception to
                ' PROC_ERR.
                vdtmDateOfBirth = Convert.ToDateTime(mecDateJoined.Text)
            End If

            'Deal with DB transitional employees
            If Me.chkDBTransitionalPeriod.Checked = True Then
                ' Transitional employees skip the insert and edit logic entirely; the picker is
                ' bounded by the company duty start and the fixed transitional end date.
                clsSchemeDtPickers.SelectDBTransitionalPeriod(gobjGlobalData.CurrentCompany.DutyStart, _
                                                            GalneRen.Pensions.Constants.AEPhasingDates.dtmDB_TRANSITIONAL_PERIOD_END)
            Else

                'Allow control to be disabled and/or unpopulated if required
                If Me.ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then

                    'Set default setting based on assessment flags
                    If vlngFKLUPayFrequency > 0 Then

                        'Allow company to override default postponement setting
                        If vdtmDateOfBirth < GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And _
                           gobjGlobalData.CurrentCompany.PostponeNewEmployees Then
                            ' Postponement is cleared only when both the join date is earlier than
                            ' the sentinel and PostponeNewEmployees is set; an empty join date
                            ' equals the sentinel, so it never qualifies.
                            vblnPostpone = False
                        End If

                    Else
                        ' A pay frequency of zero or less (none chosen) always turns postponement
                        ' off for a new employee.
                        vblnPostpone = False
                    End If

                    If vblnPostpone Then

                        clsSchemeDtPickers.EnableControls()

                        clsSchemeDtPickers.PopulateInsertEmployeePostponementDateTimePicker(clsSchemeDtPickers, _
                                                                                       gobjGlobalData.CurrentCompany.PKCompany, _
                                                                                       vdtmDateOfBirth, _
                                                                                       vlngFKLUPayFrequency, _
                                                                                       menmAutoEnrolmentPostponementType, _
                                                                                       vcolMessages)
                        ' Called only on the insert path, after the helper has set the picker
                        ' value.
                        PostponementChangeWarning(clsSchemeDtPickers.dtpControl.Value)

                    Else

                        clsSchemeDtPickers.DisableControls()

                    End If

                Else

                    ' A True result is taken to mean the table now holds the employee at row index
                    ' 0.
                    If clsEmployee.GetEmployeeRow(gobjGlobalData.CurrentEmployee.PKEmployee, vdtblEmployee) = True Then

                        vrowEmployee = vdtblEmployee.Rows(0)
                        clsSchemeDtPickers.cbNoPostponement = chkNoPostponement
                        clsSchemeDtPickers.dtpControl = dtpPostponement

                        If Not clsSchemeDtPickers.PopulateEmployeePostponementDateTimePicker(clsSchemeDtPickers, _
                                                                                                   vrowEmployee, _
                                                                                                   menmAutoEnrolmentPostponementType, _
                                                                                                   vcolMessages, _
                                                                                                   False) Then
                            If vcolMessages.Count > 0 Then
                                MessageBox.Show(vcolMessages.Item(0).MessageDescription, vcolMessages.Item(0).MessageTitle)
                            Else
                                ' Raising here jumps to PROC_ERR; the "clsDateTimePicker" source
                                ' is not rewritten there, so the caller sees it unchanged.
                                Err.Raise(vbObjectError, "clsDateTimePicker", "Error populating postponement end date.")
                            End If

                        End If

                    Else
                        ' NewRow creates a detached row that is never added to the table; it only
                        ' carries the join date and company into the helper.
                        vrowEmployee = vdtblEmployee.NewRow
                        ' With no valid join date, this branch leaves the picker untouched.
                        If IsDate(mecDateJoined.Text) Then
                            vrowEmployee.dtmJoinDate = CDate(mecDateJoined.Text)
                            vrowEmployee.lngFKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            vrowEmployee.dtmEJPostponementDate = #1/1/1800#
                            clsSchemeDtPickers.dtpControl = dtpPostponement
                            If Not clsSchemeDtPickers.PopulateEmployeePostponementDateTimePicker(clsSchemeDtPickers, _
                                                                            vrowEmployee, _
                                                                            menmAutoEnrolmentPostponementType, _
                                                                            vcolMessages, _
                                                                            True) Then
                                ' Unlike the stored-employee path, a failure here shows no
                                ' message; it just ticks the no-postponement box.
                                chkNoPostponement.Checked = True

                            End If
                        End If
                    End If

                End If

            End If

        Else
            ' Without a qualifying duty start and the assessment flag, the picker stays disabled
            ' whatever the mode.
            clsSchemeDtPickers.DisableControls()
        End If

        PopulatePostponementDate = True
        ' Without Exit Function, control would fall through into the error handler after a
        ' successful run.
        Exit Function

PROC_ERR:

        'Handle error
        With Err
            ' UCase makes the match case-insensitive, so errors raised under the project's own
            ' source name are relabelled with this method's name before being re-raised.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmEmployeeChanges.PopulatePostponementDate"
            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function


    Private Sub PostponementChangeWarning(dtmNewPostponementDate As Date)

        Try
            ' Dates are compared without time of day. The warning
            ' appears only when a saved date exists, meaning it is after the default value.
            If PreSavePostponementDate.Date > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE And
          PreSavePostponementDate.ToString("dd/MM/yyyy") <> dtmNewPostponementDate.ToString("dd/MM/yyyy") Then
                modGeneric.DisplayWarningMessage("Postponement date has changed.")
                ' The saved date is reset after the warning, so it no longer holds the value that
                ' was just compared.
                PreSavePostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD
            End If

        Catch ex As Exception
            ' Throw without an argument rethrows the same exception and keeps its original stack
            ' trace.
            Throw
        End Try

    End Sub

#End Region


End Class
