Option Strict Off
Option Explicit On

''' <summary>
''' Lists the holiday credit figures of the current company's employees who have any, with the
''' balance still to take (carried forward accrued plus adjustment less taken). A negative
''' balance, more credit taken than accrued, is shown in red.
''' </summary>
Public Class frmCheckHolidayCredits

    Private Const mstr_CURRENCY_FORMAT As String = "################0.00"

    Private Sub frmCheckHolidayCredits_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            DisplayFormIcon(Me)
            PopulateListView()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub PopulateListView()
        Dim lcolEmployees As New VELRERIX.clsEmployees
        Dim lobjEmployee As VELRERIX.clsEmployee
        Dim litem As System.Windows.Forms.ListViewItem
        Dim ldblBalance As Double
        Dim lintNegative As Integer

        With lvwHolidayCredits
            .Items.Clear()
            .Columns.Clear()
            .Columns.Add("Staff No", 70)
            .Columns.Add("Name", 150)
            .Columns.Add("B/F Accrued", 70, HorizontalAlignment.Right)
            .Columns.Add("C/F Accrued", 70, HorizontalAlignment.Right)
            .Columns.Add("C/F Taken", 65, HorizontalAlignment.Right)
            .Columns.Add("Adjustment", 65, HorizontalAlignment.Right)
            .Columns.Add("Balance", 65, HorizontalAlignment.Right)

            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), lcolEmployees, "") Then
                For Each lobjEmployee In lcolEmployees.CollectionObj
                    With lobjEmployee
                        If .BFHolidayCreditsAccrued <> 0 Or .CFHolidayCreditsAccrued <> 0 Or .CFHolidayCreditsTaken <> 0 Or .CFHolidayCreditsAdjustment <> 0 Then
                            ldblBalance = .CFHolidayCreditsAccrued + .CFHolidayCreditsAdjustment - .CFHolidayCreditsTaken
                            litem = lvwHolidayCredits.Items.Add(.StaffNo)
                            litem.SubItems.Add(.Surname & ", " & .Forenames)
                            litem.SubItems.Add(FormatString(.BFHolidayCreditsAccrued, mstr_CURRENCY_FORMAT))
                            litem.SubItems.Add(FormatString(.CFHolidayCreditsAccrued, mstr_CURRENCY_FORMAT))
                            litem.SubItems.Add(FormatString(.CFHolidayCreditsTaken, mstr_CURRENCY_FORMAT))
                            litem.SubItems.Add(FormatString(.CFHolidayCreditsAdjustment, mstr_CURRENCY_FORMAT))
                            litem.SubItems.Add(FormatString(ldblBalance, mstr_CURRENCY_FORMAT))
                            If ldblBalance < 0 Then
                                litem.ForeColor = System.Drawing.Color.Red
                                lintNegative = lintNegative + 1
                            End If
                        End If
                    End With
                Next lobjEmployee
            End If
        End With

        If lintNegative > 0 Then
            lblInfo.Text = CStr(lintNegative) & " employee(s) have taken more holiday credit than they have accrued (shown in red)."
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmCheckHolidayCredits_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

End Class
