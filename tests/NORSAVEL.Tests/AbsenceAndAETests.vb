Imports System.Reflection
Imports System.Windows.Forms
Imports NORSAVEL
Imports Xunit

''' <summary>
''' The checks the absence recording screen makes before it saves a leave record. They read only
''' the screen and the current employee, so they run with no SQL Server. The program's state is
''' global (gobjGlobalData), so these run in the shared collection, one class at a time.
''' </summary>
<Collection("Program state")>
Public Class AbsenceAndAETests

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

    ''' <summary>Runs one of the screen's own checks, as its save button does.</summary>
    Private Shared Function Check(ByVal vfrmAbsence As frmAbsenceRecording, ByVal vstrCheck As String) As Boolean
        Return CBool(GetType(frmAbsenceRecording).GetMethod(vstrCheck, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vfrmAbsence, Nothing))
    End Function

    ''' <summary>The absence types, in the order the screen lists them.</summary>
    Private Shared Function NewAbsenceScreen() As frmAbsenceRecording
        Dim frmAbsence As New frmAbsenceRecording
        frmAbsence.cboAbsenceType.Items.AddRange({"SAP", "SMP", "SPP", "ShPP"})
        Return frmAbsence
    End Function

    <Fact>
    Public Sub AbsenceRecording_AnAdoptionSPPWithTheSC3SlipTickedPassesTheFormCheck()
        Dim frmAbsence As frmAbsenceRecording = NewAbsenceScreen()
        frmAbsence.cboAbsenceType.SelectedIndex = 2
        frmAbsence.chkAdoption.CheckState = CheckState.Checked
        frmAbsence.chkCertificate.CheckState = CheckState.Checked

        ' The slip reminder is only a reminder: the record can still be saved.
        Assert.True(Check(frmAbsence, "ValidateForm"))
    End Sub

    <Fact>
    Public Sub AbsenceRecording_ShPPAfterABirthStartsFrom2WeeksToAYearOn()
        With gobjGlobalData.CurrentEmployee
            .Gender = 1
            .JoinDate = #1/4/2010#
            .TUPE = #1/1/1800#
        End With
        Dim frmAbsence As frmAbsenceRecording = NewAbsenceScreen()
        frmAbsence.cboAbsenceType.SelectedIndex = 3
        frmAbsence.chkAdoption.CheckState = CheckState.Unchecked
        frmAbsence.lblQualifyingWeek.Text = "18/02/2017"
        frmAbsence.mecExpectedDate.Text = "01062017"
        frmAbsence.mecActualDate.Text = "01062017"
        frmAbsence.chkDeclarationProvided.Checked = True
        frmAbsence.txtSurname.Text = "Smith"
        frmAbsence.txtForenames.Text = "Alex"

        ' Born on 1 June: 13 days on is too soon, 14 days on is allowed, two years on is too late.
        Assert.Equal({False, True, False}, {"14062017", "15062017", "01062019"}.Select(
            Function(s)
                frmAbsence.mecLeaveStart.Text = s
                Return Check(frmAbsence, "ValidateShPP")
            End Function))
    End Sub

End Class
