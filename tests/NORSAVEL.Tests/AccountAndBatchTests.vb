Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The brought-forward NI screen and the BACS dialog, as far as they work without SQL Server: the
''' NI figures a user enters for a year are put in the pay NI record and shown again from it, and
''' the processing date a payment format takes. The program's state is global (gobjGlobalData), so
''' the class shares the one collection.
''' </summary>
<Collection("Program state")>
Public Class AccountAndBatchTests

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

    ''' <summary>Runs one of the form's own routines.</summary>
    Private Shared Function Run(ByVal vfrmForm As Form, ByVal vstrRoutine As String, ByVal ParamArray vobjArgs() As Object) As Object
        Return vfrmForm.GetType().GetMethod(vstrRoutine, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vfrmForm, vobjArgs)
    End Function

    ''' <summary>
    ''' Saves the twelve boxes of a year with twelve boxes into a new pay NI record, clears them and
    ''' shows the record again: the boxes as they come back. Box 7 is the total, (8 - 10) + (9 - 11).
    ''' </summary>
    Private Shared Function SavedAndShownAgain(ByVal vstrTaxYear As String, ByVal vstrBoxes() As String) As String()
        Dim frmBFNI As New frmBFNI
        Dim txtBoxes() As TextBox = {frmBFNI._txtBFNI_0, frmBFNI._txtBFNI_1, frmBFNI._txtBFNI_2, frmBFNI._txtBFNI_3,
            frmBFNI._txtBFNI_4, frmBFNI._txtBFNI_5, frmBFNI._txtBFNI_6, frmBFNI._txtBFNI_7, frmBFNI._txtBFNI_8,
            frmBFNI._txtBFNI_9, frmBFNI._txtBFNI_10, frmBFNI._txtBFNI_11}
        GetType(frmBFNI).GetField("mobjPayNI", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frmBFNI, New VELRERIX.clsPayNI)

        For intBox As Integer = 0 To 11
            txtBoxes(intBox).Text = vstrBoxes(intBox)
        Next
        Assert.True(CBool(Run(frmBFNI, "SaveBFNI", vstrTaxYear)))
        For Each txtBox As TextBox In txtBoxes
            txtBox.Text = "0.00"
        Next
        Assert.True(CBool(Run(frmBFNI, "PopulateBFNI", vstrTaxYear)))
        Return txtBoxes.Select(Function(t) t.Text).ToArray()
    End Function

    <Fact>
    Public Sub BFNI_2011To2012_TheFiguresEnteredComeBackAfterSaving()
        Dim strBoxes() As String = {"5000.00", "1000.00", "200.00", "300.00", "400.00", "500.00", "600.00",
            "300.00", "150.00", "180.00", "10.00", "20.00"}

        Assert.Equal(strBoxes, SavedAndShownAgain("2011-2012", strBoxes))
    End Sub

    <Fact>
    Public Sub BFNI_2012To2013_TheFiguresEnteredComeBackAfterSaving()
        Dim strBoxes() As String = {"5000.00", "1000.00", "200.00", "300.00", "400.00", "500.00", "600.00",
            "300.00", "150.00", "180.00", "10.00", "20.00"}

        Assert.Equal(strBoxes, SavedAndShownAgain("2012-2013", strBoxes))
    End Sub

    <Fact>
    Public Sub BACS_CrownLineTakesADateAWeekAheadButNotTomorrow()
        Dim frmBACS As New frmBACS
        frmBACS.optBACSCrownLine.Checked = True

        ' A date more than 2 days ahead is what Crown Line asks for; tomorrow is too soon (the
        ' refusal's message box is closed).
        frmBACS.mecProcessing.Text = Today.AddDays(7).ToString("dd/MM/yyyy")
        Assert.True(CBool(Run(frmBACS, "ValidatemecProcessing")))
        frmBACS.mecProcessing.Text = Today.AddDays(1).ToString("dd/MM/yyyy")
        Assert.False(CBool(Run(frmBACS, "ValidatemecProcessing")))
    End Sub

End Class
