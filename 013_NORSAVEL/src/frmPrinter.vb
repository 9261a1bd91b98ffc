' Lets the user pick a printer, duplex mode, paper size and paper bin, and stores the choice in
' shared global settings or, for one report, also as a saved per-user setting. On Load, Initialise
' fills the combos through PopulateForm, PopulateCombos and PopulatePaperSizeBin while Populated
' is False, so the change events raised during filling leave Dirty and the buttons alone. After
' that, any combo change sets Dirty, which enables Save through EnableControls, and a printer
' change also refills the paper lists for that printer. CallFromFileMenu chooses where values are
' read from and written to, so it must be set before the form loads.
Imports VELRERIX
Imports System.Drawing.Printing

Public Class frmPrinter
    Const mstr_MODULE_NAME As String = "frmAudit"

    ''' <summary>
    ''' First report found for the current report number on the per-report path; it is not set on
    ''' the file-menu path.
    ''' </summary>
    Private mobjReport As clsReport
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Stays False while the combos are being filled, so Dirty ignores assignments and a printer
    ''' change does not refill the paper lists during that time.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' True means values come from and go to gobjGlobalData only; False means they are tied to the
    ''' current report and user.
    ''' </summary>
    Private mblnCallFromFileMenu As Boolean

    ''' <summary>
    ''' The two button states that EnableControls understands.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnPopulated = vblnNewValue
        End Set
    End Property
    Public Property CallFromFileMenu() As Boolean
        Get
            CallFromFileMenu = mblnCallFromFileMenu
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnCallFromFileMenu = vblnNewValue
        End Set
    End Property
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal vblnNewValue As Boolean)
            ' An error whose Source is "NORSAVEL" (any case) is retagged with this member's name
            ' before being re-raised to the caller. The other handlers follow the same rule.
            On Error GoTo PropertyLet_ERR
            Dim lngState As qgFormStateEnum
            ' Before population finishes, the assignment is dropped: mblnDirty keeps its old value
            ' and the buttons are not touched.
            If Me.Populated Then
                If Me.mblnDirty = False Then
                    If vblnNewValue = True Then
                    End If
                End If
                ' True gives the Modification state, which enables Save; False gives Default,
                ' which disables it. Close stays enabled either way.
                If vblnNewValue = True Then
                    lngState = qgFormStateEnum.qgFormStateModification
                Else
                    lngState = qgFormStateEnum.qgFormStateDefault
                End If
                mblnDirty = vblnNewValue
                EnableControls(lngState)
            End If
            Exit Property
PropertyLet_ERR:
            With Err
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmAudit.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With
        End Set

    End Property
    ''' <summary>
    ''' Only Save changes between the states. A value outside the enum matches no Case and leaves
    ''' both buttons as they are.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        On Error GoTo EnableControls_ERR

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                cmdSave.Enabled = False
                cmdClose.Enabled = True

            Case qgFormStateEnum.qgFormStateModification
                cmdSave.Enabled = True
                cmdClose.Enabled = True

        End Select
        Exit Sub

EnableControls_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAudit.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Populated is cleared around PopulateForm so that the SelectedIndexChanged events fired while
    ''' the combos fill do not mark the form dirty. It is set True only once filling succeeds.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo Initialise_Error

        DisplayFormIcon(Me)

        Me.Populated = False
        Me.PopulateForm()
        Me.Populated = True

        Exit Function

Initialise_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAudit.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Private Sub PopulateForm()
        On Error GoTo PopulateForm_Error
        'Subs and function calls
        Call DisplayFormIcon(Me)
        Call PopulateCombos()

        Exit Sub

PopulateForm_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAudit.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Works out the saved printer, duplex, bin and paper kind, then fills cboPrinter and cboDuplex
    ''' and passes the bin and kind on to PopulatePaperSizeBin to select paper entries. Text fields
    ''' on the global data are used only when non-empty, so a missing value leaves the local at its
    ''' default ("" or 0).
    ''' </summary>
    Public Sub PopulateCombos()

        Dim lngSelectedPrinter As Long
        Dim lngCounter As Long
        Dim lngIndex As Integer
        Dim lngPaperRawKind As Integer
        Dim lngPaperBin As Integer
        Dim lngDuplex As Integer

        Dim objPrinters As clsPrinters
        Dim objReports As clsReports

        Dim strPrinter As String = ""

        Dim oldCursor As Cursor
        Dim objDocToPrint As PrintDocument
        Dim InstalledPrinter As String
        Dim blnPaperBinEnabled As Boolean

        objDocToPrint = New PrintDocument()

        On Error GoTo PopulateCompanyCombo_Error

        oldCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        If CallFromFileMenu Then
            With gobjGlobalData
                If .CrystalPrinter IsNot Nothing Then
                    If .CrystalPrinter.Length > 0 Then
                        strPrinter = CStr(.CrystalPrinter)
                    End If
                End If

                If .Duplex IsNot Nothing Then
                    If .Duplex.Length > 0 Then
                        lngDuplex = CInt(.Duplex)
                    End If
                End If

                If .PaperBin IsNot Nothing Then
                    If .PaperBin.Length > 0 Then
                        lngPaperBin = CInt(.PaperBin)
                    End If
                End If

                ' PaperSizeName holds a paper RawKind here, matched later against each size's
                ' RawKind.
                lngPaperRawKind = .PaperSizeName
            End With

        Else


            objReports = New clsReports
            ' Values are loaded only when the lookup succeeds and finds at least one report;
            ' otherwise every local keeps its default and the default printer is selected.
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, objReports) AndAlso objReports.Count > 0 Then
                mobjReport = objReports.Item(1)
                ' The report's duplex stays when the user has no saved values.
                lngDuplex = mobjReport.Duplex
                Call ReturnSavedPrinterValues(gobjGlobalData.CurrentUser.PKUser, objReports.Item(1).PKReport, strPrinter, lngDuplex, lngPaperBin, lngPaperRawKind)
            End If
        End If

        cboPrinter.Items.Clear()

        'Fill combo box with available printers
        For Each InstalledPrinter In Printing.PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(InstalledPrinter)

            ' The printer name is set on the document so IsDefaultPrinter can be tested for it. An
            ' exact name match wins. With no saved name the default printer is chosen. A saved
            ' name that is not installed leaves index 0.
            objDocToPrint.PrinterSettings.PrinterName = InstalledPrinter

            'highlight on screen the print given in report definition if available
            'otherwise default printer will be highlited
            If strPrinter = InstalledPrinter Then
                lngSelectedPrinter = lngCounter
            ElseIf strPrinter = "" Then
                If objDocToPrint.PrinterSettings.IsDefaultPrinter Then
                    lngSelectedPrinter = lngCounter
                End If
            End If
            lngCounter = lngCounter + 1
        Next

        ' Setting SelectedIndex raises cboPrinter_SelectedIndexChanged, but with Populated False
        ' it neither refills the paper lists nor marks Dirty, which is why the paper lists are
        ' filled explicitly below.
        cboPrinter.SelectedIndex = lngSelectedPrinter

        ' Item order matters: the duplex value is used as the list index, so Default must stay at
        ' 0 and Simplex, Vertical and Horizontal at 1 to 3.
        cboDuplex.Items.Clear()

        cboDuplex.Items.Add(New DataItem("Default {-1}", "Default"))
        cboDuplex.Items.Add(New DataItem("Simplex {1}", "Simplex"))
        cboDuplex.Items.Add(New DataItem("Vertical {2}", "Vertical"))
        cboDuplex.Items.Add(New DataItem("Horizontal {3}", "Horizontal"))
        ' The stored number is used directly as the index: a saved 0 (Default) selects index 0 and
        ' a saved 3 selects Horizontal.
        If CallFromFileMenu Then
            If gobjGlobalData.Duplex Is Nothing Then
                cboDuplex.SelectedIndex = 0
            Else
                cboDuplex.SelectedIndex = lngDuplex
            End If
        Else

            ' A -1 means Default, which sits at index 0.
            If lngDuplex = -1 Then
                cboDuplex.SelectedIndex = 0
            Else
                cboDuplex.SelectedIndex = lngDuplex
            End If
        End If
        'Populate Paper Size and Bin combo box
        Call PopulatePaperSizeBin("", lngPaperBin, lngPaperRawKind)

        objPrinters = Nothing
        objReports = Nothing
        ' The earlier cursor comes back only on this normal exit path.
        Cursor.Current = oldCursor
        Exit Sub

PopulateCompanyCombo_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAudit.PopulateCompanyCombo"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Unlike most handlers here, an error is shown to the user instead of being re-raised.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        On Error GoTo cmdClose_Click_Error

        Me.Close()

        Exit Sub

cmdClose_Click_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAudit.cmdClose_Click"
            End If
            Call DisplayErrorMessage(Err)
        End With
    End Sub


    Private Sub frmPrinter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    ''' <summary>
    ''' The Boolean result of Initialise is not used, and any error it re-raises leaves this
    ''' handler.
    ''' </summary>
    Private Sub frmPrinter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Initialise()
    End Sub

    ''' <summary>
    ''' Always writes the choices to gobjGlobalData, and for the per-report path also stores them
    ''' for the current user and report.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim blnSaved As Boolean
        Dim lngPaperSize As Long
        Dim lngPaperBin As Long
        Dim lngDuplex As Long

        On Error GoTo cmdSave_Click_ERR

        Dim objPrinters As clsPrinters
        Dim objReports As clsReports
        Dim objUserReportPrinters As clsUserReportPrinters
        Dim objDataItem As DataItem
        Dim objPrinter As clsPrinter
        Dim objUserReportPrinter As clsUserReportPrinter

        With gobjGlobalData
            ' The printer name is taken from the combo's text, which is the selected installed
            ' printer.
            .CrystalPrinter = cboPrinter.Text
            ' Only a selected entry is written. With no selection the previous global
            ' value is kept, and lngPaperBin and lngPaperSize stay 0 in the per-report save below.
            If cboPaperBin.SelectedIndex >= 0 Then
                objDataItem = cboPaperBin.Items(cboPaperBin.SelectedIndex)
                .PaperBin = objDataItem.ID
            End If
            objDataItem = cboDuplex.Items(cboDuplex.SelectedIndex)
            ' Default is stored as 0, not -1. On load both 0 and -1 select index 0, so a saved
            ' Default survives a round trip.
            Select Case objDataItem.ID
                Case "Default {-1}"
                    .Duplex = CStr(0)
                Case "Simplex {1}"
                    .Duplex = CStr(1)
                Case "Vertical {2}"
                    .Duplex = CStr(2)
                Case "Horizontal {3}"
                    .Duplex = CStr(3)
            End Select
            If cboPapersize.SelectedIndex >= 0 Then
                objDataItem = cboPapersize.Items(cboPapersize.SelectedIndex)
                .PaperSizeName = objDataItem.ID
            End If
        End With

        ' On the file-menu path the global values written above are the whole save.
        If CallFromFileMenu Then

        Else

            objReports = New clsReports

            ' Paper bin and size are the RawKind IDs of the selected DataItems; for example,
            ' choosing Vertical gives ID "Vertical {2}", so lngDuplex becomes 2.
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, objReports) Then

                If cboPaperBin.SelectedIndex >= 0 Then
                    objDataItem = cboPaperBin.Items(cboPaperBin.SelectedIndex)
                    lngPaperBin = objDataItem.ID
                End If

                objDataItem = cboDuplex.Items(cboDuplex.SelectedIndex)
                Select Case objDataItem.ID
                    Case "Default {-1}"
                        lngDuplex = 0
                    Case "Simplex {1}"
                        lngDuplex = 1
                    Case "Vertical {2}"
                        lngDuplex = 2
                    Case "Horizontal {3}"
                        lngDuplex = 3
                End Select

                If cboPapersize.SelectedIndex >= 0 Then
                    objDataItem = cboPapersize.Items(cboPapersize.SelectedIndex)
                    lngPaperSize = objDataItem.ID
                End If

                blnSaved = SaveUserReportPrinters(cboPrinter.Text, objReports.Item(1).PKReport, lngDuplex, lngPaperBin, lngPaperSize)
            End If
            ' blnSaved also stays False when the report lookup fails, so the warning appears in
            ' that case too.
            If Not blnSaved Then
                DisplayWarningMessage("Failed to save printer values.")
            End If
        End If

        objUserReportPrinter = Nothing
        objUserReportPrinters = Nothing
        objPrinter = Nothing
        objReports = Nothing
        objPrinters = Nothing
        ' Save is disabled by calling EnableControls directly; mblnDirty itself is not reset here.
        Call EnableControls(qgFormStateEnum.qgFormStateDefault)
        Exit Sub

cmdSave_Click_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmAudit.cmdSave_Click"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Fills the paper size and bin combos from the printer named in cboPrinter and selects the
    ''' entries whose RawKind matches the arguments. PopulateCombos passes the bin as a number to
    ''' the string parameter, so it arrives as text (0 becomes "0") and the bin match is tried. The
    ''' printer-change handler passes nothing, so sizes are matched against 0 and no bin match is
    ''' attempted.
    ''' </summary>
    Private Function PopulatePaperSizeBin(Optional ByVal vstrPaperSize As String = "", Optional ByVal vstrPaperBin As String = "", Optional ByVal vlngPaperSize As Integer = 0) As Boolean

        On Error GoTo PopulatePaperSize_Error

        Dim intCounter As Integer
        Dim lngSelectedPaperSize As Long
        Dim lngSelectedPaperSource As Long

        Dim a4Setting As Long

        Dim objDocToPrint As PrintDocument
        objDocToPrint = New PrintDocument()

        Dim strPaperSize As String
        Dim strPaperSource As String

        ' 9999 marks that no size matched the requested kind yet.
        lngSelectedPaperSize = 9999

        objDocToPrint.PrinterSettings.PrinterName = cboPrinter.Text

        cboPapersize.Items.Clear()

        For intCounter = 0 To objDocToPrint.PrinterSettings.PaperSizes.Count - 1
            strPaperSize = objDocToPrint.PrinterSettings.PaperSizes(intCounter).PaperName

            ' The file-menu path always matches the numeric kind. The other path prefers
            ' vstrPaperSize when it is non-empty. If several sizes share the kind, the last one
            ' wins.
            If CallFromFileMenu Then
                If vlngPaperSize = objDocToPrint.PrinterSettings.PaperSizes(intCounter).RawKind Then
                    lngSelectedPaperSize = intCounter
                End If
            Else
                If vstrPaperSize.Length > 0 Then
                    If CDbl(vstrPaperSize) = objDocToPrint.PrinterSettings.PaperSizes(intCounter).RawKind Then
                        lngSelectedPaperSize = intCounter
                    End If
                Else
                    If vlngPaperSize = objDocToPrint.PrinterSettings.PaperSizes(intCounter).RawKind Then
                        lngSelectedPaperSize = intCounter
                    End If
                End If
            End If

            ' Fallback when no kind matches. If the printer lists no size named "A4", a4Setting
            ' stays 0 and the first size is chosen.
            If objDocToPrint.PrinterSettings.PaperSizes(intCounter).PaperName = "A4" Then
                a4Setting = intCounter
            End If

            ' The DataItem ID is the RawKind, which cmdSave_Click stores as the paper size value.
            cboPapersize.Items.Add(New DataItem(objDocToPrint.PrinterSettings.PaperSizes(intCounter).RawKind, strPaperSize))

        Next intCounter

        If objDocToPrint.PrinterSettings.PaperSizes.Count > 0 Then
            cboPapersize.Enabled = (True)

            ' Example: with no match the sentinel is still 9999, so the A4 index (say 3) is
            ' selected instead.
            If lngSelectedPaperSize = 9999 Then
                cboPapersize.SelectedIndex = a4Setting
            Else
                cboPapersize.SelectedIndex = lngSelectedPaperSize
            End If

        Else
            cboPapersize.Enabled = (False)
        End If

        cboPaperBin.Items.Clear()

        For intCounter = 0 To objDocToPrint.PrinterSettings.PaperSources.Count - 1

            strPaperSource = objDocToPrint.PrinterSettings.PaperSources(intCounter).SourceName

            ' A non-numeric bin string makes CDbl fail, and the error is re-raised to the caller.
            If vstrPaperBin.Length > 0 Then
                If CDbl(vstrPaperBin) = objDocToPrint.PrinterSettings.PaperSources(intCounter).RawKind Then
                    lngSelectedPaperSource = intCounter
                End If
            End If

            cboPaperBin.Items.Add(New DataItem(objDocToPrint.PrinterSettings.PaperSources(intCounter).RawKind, strPaperSource))

        Next intCounter

        If objDocToPrint.PrinterSettings.PaperSources.Count > 0 Then
            cboPaperBin.Enabled = (True)
            ' With no matching bin this stays 0 and selects the first source.
            cboPaperBin.SelectedIndex = lngSelectedPaperSource
        Else
            cboPaperBin.Enabled = (False)
        End If

        Exit Function

PopulatePaperSize_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmAudit.PopulatePaperSizeBin"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Refills the paper lists for the new printer only after population. Any earlier saved size or
    ''' bin is not reapplied, so the selection falls back to A4 and the first bin.
    ''' </summary>
    Private Sub cboPrinter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPrinter.SelectedIndexChanged

        If Populated Then
            Call PopulatePaperSizeBin()
        End If

        Dirty = True

    End Sub

    ''' <summary>
    ''' Any bin change after population enables Save through Dirty.
    ''' </summary>
    Private Sub cboPaperBin_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPaperBin.SelectedIndexChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Any size change after population enables Save through Dirty. Refills from a printer change
    ''' also pass through here.
    ''' </summary>
    Private Sub cboPapersize_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPapersize.SelectedIndexChanged
        Dirty = True
    End Sub
End Class
