Option Strict Off
Option Explicit On

Imports System.IO

''' <summary>
''' Global employee details spreadsheet: one CSV line per employee of every company, with the
''' company and the employee's personal, tax and pay details.
''' </summary>
Public Class frmEmployeeDetailsSpreadsheet

    Private Sub frmEmployeeDetailsSpreadsheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            DisplayFormIcon(Me)
            txtFileName.Text = My.Application.Info.DirectoryPath & "\Datafiles\Employee Details " & Format(Now(), "ddMMyyyy") & ".csv"
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        SaveFileDialog1.FileName = txtFileName.Text
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtFileName.Text = SaveFileDialog1.FileName
        End If
    End Sub

    ' Each value is quoted, with quotes inside it doubled, so commas in names and addresses stay
    ' in their column.
    Private Function CSVValue(ByVal vobjValue As Object) As String
        CSVValue = """" & Replace(CStr(vobjValue), """", """""") & """"
    End Function

    Private Function CSVDate(ByVal vdtmDate As Date) As String
        If vdtmDate <= #1/1/1900# Then
            CSVDate = CSVValue("")
        Else
            CSVDate = CSVValue(Format(vdtmDate, "dd/MM/yyyy"))
        End If
    End Function

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        Dim lcolCompanys As New VELRERIX.clsCompanys
        Dim lobjCompany As VELRERIX.clsCompany
        Dim lcolEmployees As VELRERIX.clsEmployees
        Dim lobjEmployee As VELRERIX.clsEmployee
        Dim lintLines As Integer

        Try
            If txtFileName.Text.Trim = "" Then
                DisplayValidationMessage("Enter the file to create.")
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            If Not gobjVELRERIX.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecAllFields, lcolCompanys, Nothing, clsQTACBL.TorteTecSortOrderEnum.TorteTecUnSorted) Then
                DisplayWarningMessage("No companies were found.")
                Exit Sub
            End If

            Using lwriter As New StreamWriter(txtFileName.Text.Trim, False)
                lwriter.WriteLine("Company,Client Number,Staff No,Surname,Forenames,NI Number,Date of Birth,Address 1,Address 2,Address 3,Address 4,Postcode,Email,Join Date,Leave Date,Tax Code,Pay Rate,Salary,Standard Hours")

                prgEmployees.Minimum = 0
                prgEmployees.Maximum = lcolCompanys.Count
                prgEmployees.Value = 0
                prgEmployees.Visible = True

                For Each lobjCompany In lcolCompanys.CollectionObj
                    lcolEmployees = New VELRERIX.clsEmployees
                    If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", CInt(lobjCompany.PKCompany), lcolEmployees, "") Then
                        For Each lobjEmployee In lcolEmployees.CollectionObj
                            With lobjEmployee
                                lwriter.WriteLine(String.Join(",", New String() {CSVValue(lobjCompany.CompanyName), CSVValue(lobjCompany.ClientNumber), CSVValue(.StaffNo), CSVValue(.Surname), CSVValue(.Forenames), CSVValue(.NINumber), CSVDate(.DOB), CSVValue(.Address1), CSVValue(.Address2), CSVValue(.Address3), CSVValue(.Address4), CSVValue(.Postcode), CSVValue(.EmailAddress), CSVDate(.JoinDate), CSVDate(.LeaveDate), CSVValue(.CurTaxCode), CSVValue(FormatString(.PayRate, "################0.0000")), CSVValue(FormatString(.Salary, "################0.00")), CSVValue(FormatString(.StdHours, "################0.00"))}))
                                lintLines = lintLines + 1
                            End With
                        Next lobjEmployee
                    End If
                    prgEmployees.Value = prgEmployees.Value + 1
                    System.Windows.Forms.Application.DoEvents()
                Next lobjCompany
            End Using

            prgEmployees.Visible = False
            Cursor.Current = Cursors.Default
            DisplayInformationMessage(CStr(lintLines) & " employees written to " & txtFileName.Text.Trim & ".")

        Catch ex As IOException
            Cursor.Current = Cursors.Default
            prgEmployees.Visible = False
            DisplayWarningMessage("File is in use. Close file and try again.")
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            prgEmployees.Visible = False
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmEmployeeDetailsSpreadsheet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

End Class
