''' <summary>
''' A form for exporting pay journals to MBS. On load, Initialise shows the form icon and
''' PopulateForm fills the pay frequency list from the lookup records. It preselects the current
''' employee's frequency, sets the accounting year to the current year and sets both pay period
''' boxes to the employee's LastTaxWM. The Export button checks that the periods are filled in. When
''' ExportStatutory is set, it also checks the statutory totals for the company and month range, and
''' then calls CreateMBSJournal. In each error handler, errors whose source is NORSAVEL are
''' re-raised with a method name as their source.
''' </summary>
Public Class frmGALRALIAJournalExport
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmGALRALIAJournalExport"

    ''' <summary>
    ''' Backing field for ExportStatutory. It decides whether cmdExport_Click runs the statutory
    ''' checks, and it is passed on to CreateMBSJournal.
    ''' </summary>
    Private mblnExportStatutory As Boolean
    Public Property ExportStatutory() As Boolean
        Get
            Return mblnExportStatutory
        End Get
        Set(ByVal value As Boolean)
            mblnExportStatutory = value
        End Set
    End Property

    Private Sub frmGALRALIAJournalExport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub
    Private Sub frmGALRALIAJournalExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure in Initialise is shown to the user, and the form still opens with whatever was
        ' filled in.
        Try
            Call Initialise()
        Catch ex As Exception
            Call DisplayWarningMessage(ex.Message)
        Finally

        End Try

    End Sub

    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel
        Call DisplayFormIcon(Me)
        PopulateForm()
        Exit Function

ErrLabel:
        With Err()
            ' Only errors from NORSAVEL get this method's name as their source. Others are raised
            ' again unchanged.
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmGALRALIAJournalExport.Initialise"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        Dim objPayFrequencys As clsLUPayFrequencys
        Dim objPayFrequency As clsLUPayFrequency
        Dim strPayFrequency As String = ""
        Dim strSQL, str As String
        Dim strFromDate As String = ""
        Dim strFromDate1 As String = ""
        Dim strToDate As String = ""
        Dim strToDate1 As String = ""
        Dim strYear As String = ""

        ' Only the label's visibility is set here. Its text is set and cleared around the export
        ' call.
        lblExporting.Visible = True
        objPayFrequencys = New clsLUPayFrequencys

        Call SelectLUPayFrequencyRecords(objPayFrequencys)
        ' Year(Now) is an Integer, so the text box gets the current year written as a number.
        txtAccountingYear.Text = Year(Now)

        Dim pstrPayFrequency As String
        ' Default selection, kept when no lookup record's key matches the employee's
        ' FKLUPayFrequency.
        pstrPayFrequency = "Monthly"
        For Each objPayFrequency In objPayFrequencys.CollectionObj
            ' Each item pairs the lookup key with its display name. The selection below is made by
            ' display text, not by key.
            cboPayFrequency.Items.Add(New DataItem(objPayFrequency.PKLUPayFrequency, objPayFrequency.PayFrequency))
            If objPayFrequency.PKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency Then
                pstrPayFrequency = objPayFrequency.PayFrequency
            End If

        Next
        Me.Text = "Export Journals to MBS"

        ' Setting Text selects the item whose display text matches pstrPayFrequency, if the list
        ' has one.
        cboPayFrequency.Text = pstrPayFrequency

        ' From and To both start at the employee's LastTaxWM, so the default export covers a
        ' single pay period.
        txtFrom.Text = gobjGlobalData.CurrentEmployee.LastTaxWM

        txtTo.Text = gobjGlobalData.CurrentEmployee.LastTaxWM

        Exit Sub

ErrLabel:
        With Err()
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmGALRALIAJournalExport.PopulateForm"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Sub

    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        On Error GoTo ErrLabel

        Dim blnExport As Boolean
        Dim blnOK As Boolean
        Dim blnOK1 As Boolean
        Dim str As String
        Dim lngMonthNumber As Integer
        Dim lngMonth As Integer
        Dim SSPRecovery As Double
        Dim SMPNIComp As Double
        Dim SMPRecovery As Double
        Dim SPPNIComp As Double
        Dim SPPRecovery As Double
        Dim SAPNIComp As Double
        Dim SAPRecovery As Double
        Dim objFunctional As frmMDI
        Dim colForms As FormCollection
        Dim fKeepGoing As Boolean

        colForms = Application.OpenForms()

        ' Finds the open main MDI form by name. It is used only to run the P32 report when the
        ' user asks for it.
        objFunctional = CType(colForms.Item("frmMDI"), frmMDI)

        'Default if only one period enetered
        If txtFrom.Text <> "" And txtTo.Text = "" Then
            txtTo.Text = txtFrom.Text
        End If

        If txtFrom.Text = "" Or txtTo.Text = "" Or txtMBSAccountingPeriod.Text = "" Then
            Call DisplayWarningMessage("Pay Period and MBS Accounting Period must be entered before an export can be performed.")
            Exit Sub
        End If

        blnOK = True
        If Me.ExportStatutory = True Then
            Dim pobjRecordset As ADODB.Recordset = New ADODB.RecordsetClass
            Dim pstrSQL As String
            ' These message boxes appear only when a directory with this relative name exists in
            ' the current working directory.
            If System.IO.Directory.Exists("TALMEVIK DEV MSG") = True Then
                MsgBox("cmdExport_Click. Before creating strSQL")
            End If
            ' CLng raises an error on non-numeric period text, and that error reaches ErrLabel.
            ' From 4 and To 6 select months 4, 5 and 6, because BETWEEN includes both ends.
            pstrSQL = "select * from tblEOYTotal where lngFKCompany = " & gobjGlobalData.CurrentCompany.PKCompany & " AND " & _
                                                    "lngMonthNumber BETWEEN " & CLng(Me.txtFrom.Text) & " AND " & CLng(Me.txtTo.Text)
            If System.IO.Directory.Exists("TALMEVIK DEV MSG") = True Then
                MsgBox("cmdExport_Click. After creating strSQL = " & pstrSQL)
            End If
            blnOK1 = gobjVELRERIX.TorteTecSelectRecordset(pstrSQL, pobjRecordset, 1)

            ' The amounts of every matching row are added up, so From and To may span several
            ' months. With no rows the amounts stay 0, so the sum check below reports nothing to post.
            If Not (pobjRecordset.BOF And pobjRecordset.EOF) Then
                pobjRecordset.MoveFirst()
                ' Only the first matching row's dblCalculatedIRReturns decides whether the P32
                ' prompt is shown.
                Dim dblCalculatedIRReturns As Double = pobjRecordset.Fields("dblCalculatedIRReturns").Value
                Do While Not pobjRecordset.EOF
                    SSPRecovery += pobjRecordset.Fields("dblSSPRecovery").Value
                    SMPNIComp += pobjRecordset.Fields("dblSMPRecovery").Value
                    SMPRecovery += pobjRecordset.Fields("dblSMPNIComp").Value
                    SPPNIComp += pobjRecordset.Fields("dblSPPRecovery").Value
                    SPPRecovery += pobjRecordset.Fields("dblSPPNIComp").Value
                    SAPRecovery += pobjRecordset.Fields("dblSAPRecovery").Value
                    SAPNIComp += pobjRecordset.Fields("dblSAPNIComp").Value
                    pobjRecordset.MoveNext()
                Loop

                If dblCalculatedIRReturns <= 0 Then
                    ' Yes runs the P32 report and then goes on with the export. No sets blnOK to
                    ' False, so nothing is exported.
                    If MsgBox("The P32 Report needs to be run before the export of Journals can take place. Do you wish to continue ?", vbQuestion + vbYesNo, "Export Journals") = vbYes Then
                        objFunctional.mnuReportsPayperiodRemittanceadvicePrintSub()
                        ' Lets the UI process pending messages after the report call, before the
                        ' code continues.
                        Application.DoEvents()
                    Else
                        blnOK = False
                    End If
                End If
            End If
            ' The recordset is closed only when it is open, whether or not any rows matched.
            If pobjRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then pobjRecordset.Close()

            If blnOK = True Then
                ' All seven totals are added together, so one positive amount is enough to allow
                ' the export.
                If SSPRecovery + SMPNIComp + SMPRecovery + SPPNIComp + SPPRecovery + SAPRecovery + SAPNIComp <= 0 Then
                    blnExport = False
                    Call DisplayInformationMessage("There are no Statutory payments to post.")
                    blnOK = False
                End If
            End If
        End If

        If blnOK = True Then
            lblExporting.Text = "Exporting - Please wait..."
            ' Repaints the form so the "Exporting" text is visible while CreateMBSJournal runs.
            Application.DoEvents()
            Call CreateMBSJournal(Me.ExportStatutory)
            ' Cleared only on a normal return. If CreateMBSJournal raises an error, control goes
            ' to ErrLabel and the label keeps its text.
            lblExporting.Text = ""
        End If
        Exit Sub

ErrLabel:
        With Err()
            ' The same re-raise rule as in Initialise, using the source name written on the next
            ' line.
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmGALRALIAJournalExport.PopulateForm"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With

    End Sub

End Class
