Imports NORSAVEL
Imports Xunit

Partial Public Class ScreenRuleTests

    <Fact>
    Public Sub RTIPeriodOfInactivity_TheMonthAfterTheTaxYearEndsIsNoTaxMonth()
        ' Tax year 2017-2018; 20 April 2018 falls after the year's last tax month (6 March to
        ' 5 April 2018), while 20 March 2018 is in it.
        gobjGlobalData.TaxYear = "2017-2018"
        Dim frmInactivity As New frmRTIPeriodOfInactivity
        Try
            Assert.Equal(12, frmInactivity.GetEPSMonth(#3/20/2018#))
            Assert.Equal(0, frmInactivity.GetEPSMonth(#4/20/2018#))
        Finally
            frmInactivity.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SectionMaintenance_TypingASectionWithNoSectionsStoredStartsANewOne()
        ' The list holds no sections (none are stored); the user types "A1" into the section box.
        Dim frmSections As New frmSectionMaintenance
        Try
            frmSections.Populated = True

            frmSections.txtSection.Text = "A1"

            Assert.Equal(VELRERIX.modEnums.qgModificationModeEnum.qgModificationModeInsert, frmSections.ModificationMode)
        Finally
            frmSections.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub QuerySubStatus_TickingOnlyP46ExpatAllowsTheQuery()
        ' No box is ticked, so the query button is off; the user ticks P46 Expat alone.
        Dim frmQuery As New frmQuerySubStatus
        Try
            frmQuery.cmdQueryStatus.Enabled = False

            frmQuery.chkP46Expat.CheckState = System.Windows.Forms.CheckState.Checked

            Assert.True(frmQuery.cmdQueryStatus.Enabled)
        Finally
            frmQuery.Dispose()
        End Try
    End Sub

End Class
