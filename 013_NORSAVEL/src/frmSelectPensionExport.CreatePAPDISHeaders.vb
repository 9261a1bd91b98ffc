' Builds the column header line for a PAPDIS pension export, and keeps the start and end combo
' boxes in order so that the end value never stays below a numeric start value. The header routine
' hands its result back through a ByRef string, so the caller reads the headers from its own
' variable. Both combo handlers run the same check, so a change to either box restores the order.
Imports BRASAVEL

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form


#Region "PAPDIS Process routines"

    ''' <summary>
    ''' The caller's string is overwritten with one comma-separated line of 43 column names.
    ''' </summary>
    Private Function CreatePAPDISHeaders(ByRef rstrHeaders As String) As Boolean

        Dim lblnReturn As Boolean = True

        Try

            '************************************************************************************************************************
            '*** Create headers for file
            '************************************************************************************************************************
            rstrHeaders = "PAPDISVersion,PensionProviderId,EmployerId,Group,SubGroup,PayPeriodStartDate,PayPeriodEndDate,ContributionDeductionDate,FrequencyCode,TaxPeriod,Title,Forename1,Forename2,Surname,EmployeeId,BirthDate,Gender,NationalInsuranceNumber,Address1,Address2,Address3,Address4,Postcode,Country,EmailAddress,EmploymentStartDate,ExitDate,ExitReasonCode,AssessmentCode,EventCode,EventDate,DeferralDate,AEOptOutDate,AEOptOutReference,EnrolmentCommunicationsIssuedDate,EmployerContributionsAmount,EmployeeContributionsAmount,AdditionalVoluntaryContributionsAmount,AdditionalVoluntaryContributionsPercent,PensionableEarningsAmount,EmployerContributionsPercent,EmployeeContributionsPercent,SalarySacrificeIndicator"

        Catch ex As Exception
            ' An exception is shown to the user through gobjMessage and is not rethrown.
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return lblnReturn

    End Function


#End Region


    Private Sub cboStart_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStart.SelectedIndexChanged

        Try
            ' Both texts must be numeric, so an empty or non-numeric box leaves both boxes
            ' unchanged. For example, start 2024 and end 2022 sets the end box to 2024, while
            ' start 2022 and end 2024 is left alone.
            If IsNumeric(cboEnd.Text) And IsNumeric(cboStart.Text) Then
                If CLng(cboStart.Text) > CLng(cboEnd.Text) Then cboEnd.Text = cboStart.Text
            End If

        Catch ex As Exception
            ' Only errors whose source is NORSAVEL, in any case, are relabelled with this form and
            ' method name.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelectPensionExport." & Reflection.MethodBase.GetCurrentMethod().Name

            DisplayErrorMessage(Err)
        End Try

    End Sub

    Private Sub cboEnd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEnd.SelectedIndexChanged

        Try
            If IsNumeric(cboEnd.Text) And IsNumeric(cboStart.Text) Then
                ' This is the same check as in the start handler, so an end value chosen below the
                ' start is raised to the start value.
                If CLng(cboStart.Text) > CLng(cboEnd.Text) Then cboEnd.Text = cboStart.Text
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelectPensionExport." & Reflection.MethodBase.GetCurrentMethod().Name

            ' Err carries any relabelled source into DisplayErrorMessage.
            DisplayErrorMessage(Err)
        End Try

    End Sub

End Class
