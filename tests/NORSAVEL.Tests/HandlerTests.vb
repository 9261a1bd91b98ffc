Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The rules that the forms' field handlers put in force on leaving a field or on an edit, as the
''' events reach them. With no SQL Server the forms load empty (the load reports the failure). The
''' program's state is global (gobjGlobalData): the classes that set it share one collection, so
''' they run one at a time.
''' </summary>
<Collection("Program state")>
Public Class HandlerTests

    Shared Sub New()
        CloseModalBoxes()
    End Sub

    Public Sub New()
        gobjGlobalData = New clsGlobalData
        gobjGlobalData.CurrentVariant = New VELRERIX.clsVariant
        gobjGlobalData.CurrentCompany = New VELRERIX.clsCompany
        gobjGlobalData.CurrentConfiguration = New VELRERIX.clsConfiguration
        gobjGlobalData.CurrentEmployee = New VELRERIX.clsEmployee
        ' As Sub Main sets it.
        gobjGlobalData.DateSeparator = DateSeparator()
    End Sub

    ''' <summary>Leaves the field: raises its Validating event and tells whether the value is let go.</summary>
    Private Shared Function Leaves(ByVal vctlField As Control, ByVal vstrText As String) As Boolean
        vctlField.Text = vstrText
        Dim objArgs As New CancelEventArgs
        GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vctlField, {objArgs})
        Return Not objArgs.Cancel
    End Function

    <Fact>
    Public Sub EmployeeChanges_RefusesSSPWeeksOutside1To28AndABadPIWDate()
        Dim frmEmployee As New frmEmployeeChanges
        frmEmployee.Show()

        ' The checks apply to the field being left, the form's active control.
        frmEmployee.ActiveControl = frmEmployee.txtBFSSPWeeksPaid
        Assert.Equal({False, True, True, False}, {"0", "1", "28", "29"}.Select(Function(s) Leaves(frmEmployee.txtBFSSPWeeksPaid, s)))
        frmEmployee.ActiveControl = frmEmployee.mecBFLastPIWEndDate
        Assert.True(Leaves(frmEmployee.mecBFLastPIWEndDate, "28022017"))
        Assert.False(Leaves(frmEmployee.mecBFLastPIWEndDate, "30022017"))
        frmEmployee.Hide()
    End Sub

    <Fact>
    Public Sub PensionMaintenance_RefusesAnEmployerCodeThatIsNot4Characters()
        Dim frmPension As New frmPensionMaintenance
        frmPension.Show()

        Assert.Equal({True, False, True, False}, {"", "AB1", "AB12", "AB123"}.Select(Function(s) Leaves(frmPension.txtNOWEmployerCode, s)))
        frmPension.Hide()
    End Sub

    <Fact>
    Public Sub PrinterAdjustment_RefusesAnOffsetThatIsNotANumber()
        gObjReportValues = New clsReportValues
        Dim frmAdjustment As New frmPrinterAdjustment
        frmAdjustment.Show()

        Assert.Equal({True, False}, {"0.5", "abc"}.Select(Function(s) Leaves(frmAdjustment.cboTop, s)))
        Assert.False(Leaves(frmAdjustment.cboLeft, "abc"))
        frmAdjustment.Hide()
    End Sub

    <Fact>
    Public Sub AutomatedReports_AnEditMarksItDirtyOnceFilled()
        Dim frmReports As New frmAutomatedReports
        frmReports.Show()

        ' While the form is being filled a change is not an edit. (The box is set as the form sets
        ' it: under Mono, Checked raises no CheckStateChanged.)
        frmReports.chkPayslip.CheckState = CheckState.Checked
        Assert.False(frmReports.Dirty)
        frmReports.Populated = True
        frmReports.chkPayslip.CheckState = CheckState.Unchecked
        Assert.True(frmReports.Dirty)
        frmReports.Hide()
    End Sub

End Class
