Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The brought-forward screen's NI columns as they are shown and coloured, and the postponement
''' warning of Employee Maintenance on a machine that writes its dates month first.
''' </summary>
Partial Public Class ScreenRuleTests

    ''' <summary>
    ''' The brought-forward screen with the NI codes (None), A and X in its three combos, (None)
    ''' chosen in each, as the load leaves them.
    ''' </summary>
    Private Shared Function NewEmployeeBFScreen() As frmEmployeeBF
        Dim frmBF As New frmEmployeeBF
        For Each cboCode As ComboBox In {frmBF.cboNICode0, frmBF.cboNICode1, frmBF.cboNICode2}
            cboCode.Items.AddRange({New DataItem("0", "(None)"), New DataItem("1", "A"), New DataItem("2", "X")})
            cboCode.SelectedIndex = 0
        Next
        Return frmBF
    End Function

    <Fact>
    Public Sub EmployeeBF_AStoredNIRowShowsTheEmployeeNILessTheEmployeeRebate()
        Dim frmBF As frmEmployeeBF = NewEmployeeBFScreen()
        Dim colBFNIs As New VELRERIX.clsEmployeeBFNIs
        With colBFNIs.Add("")
            .PKEmployeeBFNI = 1
            .FKLUNICode = 1
            .NIEe = 200.0
            .NIEeRebate = 30.0
            .NIErRebate = 50.0
        End With
        SetField(frmBF, "mobjEmployeeBF", New VELRERIX.clsEmployeeBF)
        SetField(frmBF, "mcolEmployeeBFNIs", colBFNIs)

        Assert.True(CBool(Run(frmBF, "PopulateBFFigures")))

        ' 200.00 employee NI with a 30.00 employee rebate; the employer's rebate is not the employee's.
        Assert.Equal("170.00", frmBF.txtEeNI0.Text)
    End Sub

    <Fact>
    Public Sub EmployeeBF_AnXInTheFirstColumnLeavesTheNIFiguresOfTheOtherColumnsAlone()
        Dim frmBF As frmEmployeeBF = NewEmployeeBFScreen()
        frmBF.cboNICode1.SelectedIndex = 1
        frmBF.cboNICode2.SelectedIndex = 1
        frmBF.txtEeNI1.Text = "12.34"
        frmBF.txtErNI2.Text = "56.78"
        frmBF.cboNICode0.SelectedIndex = 2
        Dim mthColours As MethodInfo = GetType(frmEmployeeBF).GetMethod("SetBackgroundBFNIControls", BindingFlags.NonPublic Or BindingFlags.Instance)

        ' The colours of all three columns are set again, as the screen does while it fills itself.
        frmBF.Populated = False
        mthColours.Invoke(frmBF, {False, [Enum].ToObject(mthColours.GetParameters()(1).ParameterType, 3)})

        ' Category A pays both employee and employer NI, whatever the first column holds.
        Assert.Equal({"12.34", "56.78"}, {frmBF.txtEeNI1.Text, frmBF.txtErNI2.Text})
        Assert.True(frmBF.txtEeNI1.Enabled AndAlso frmBF.txtErNI2.Enabled)
    End Sub

    <Fact>
    Public Sub EmployeeBF_ChoosingXAloneLeavesTheEarningsButtonOff()
        Dim frmBF As frmEmployeeBF = NewEmployeeBFScreen()

        frmBF.cboNICode0.SelectedIndex = 2

        ' X is the only code on the screen: there are no earnings at LEL to enter.
        Assert.False(frmBF.cmdLELtoPTEarnAvail.Enabled)
    End Sub

    <Fact>
    Public Sub EmployeeChanges_AChangedPostponementDateIsNoticedOnAMonthFirstMachine()
        Dim frmEmployee As New frmEmployeeChanges
        Dim objCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Try
            ' Saved as 25 June 2018, now 26 June: the warning is given (its box is closed) and the
            ' saved date is let go.
            frmEmployee.PreSavePostponementDate = #6/25/2018#
            Run(frmEmployee, "PostponementChangeWarning", #6/26/2018#)

            Assert.Equal(GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD, frmEmployee.PreSavePostponementDate)
        Finally
            Thread.CurrentThread.CurrentCulture = objCulture
        End Try
    End Sub

End Class
