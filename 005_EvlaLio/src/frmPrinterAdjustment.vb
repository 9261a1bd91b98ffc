' Lets the user set left and top margin offsets for the current report on the default printer, and
' stores them as a PrinterReport record keyed by printer and report. On load, Initialise registers
' any installed printers missing from the Printer table, fills both combos with offsets in 0.001
' steps, and finds an existing record for the report and printer. Any edit sets Dirty, which
' enables Save. Saving then inserts, updates or deletes the record through gobjVELRERIX, depending
' on ModificationMode and on whether both offsets are zero.
Imports VELRERIX
Imports System.Drawing.Printing


Friend Class frmPrinterAdjustment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The values match the integer passed to EnableControls by the Dirty setter: 0 disables Save
    ''' and 1 enables it.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    'module level variables
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Holds the existing record found for this printer and report. It is set only when
    ''' ModificationMode becomes Update, which is the only case in which ModificationSave uses it.
    ''' </summary>
    Private mobjPrinterReport As clsPrinterReport
    Private mlngModificationMode As qgModificationModeEnum
    ''' <summary>
    ''' Printer key, first resolved from the default printer name and then replaced by the current
    ''' user's own printer for this report if one is stored; ModificationSave writes it into the
    ''' record.
    ''' </summary>
    Private mlngFKPrinter As Integer
    Private mlngFKReport As Integer
    Private Const mstr_MODULE_NAME As String = "frmPrinterAdjustment"

    Public Property ModificationMode() As qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting True enables Save and setting False disables it. cmdSave_Click reads this flag after
    ''' saving to tell whether the save succeeded.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)

            'set the dirty property
            On Error GoTo Dirty_Err

            Dim intState As Integer

            If Value Then
                intState = 1
            Else
                intState = 0
            End If

            mblnDirty = Value
            EnableControls(intState)

            Exit Property

Dirty_Err:

            With Err
                If UCase(.Source) = "EvlaLio" Then
                    .Source = "frmPrinterAdjustment.Dirty (Property Let)"
                End If
                ' Re-raises the error so the calling event handler reports it.
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property

    ''' <summary>
    ''' A change from the list, whether made by the user or by the code setting SelectedIndex, marks
    ''' the form as changed.
    ''' </summary>
    Private Sub cboLeft_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLeft.SelectedIndexChanged

        Dirty = True

    End Sub

    ''' <summary>
    ''' Setting Cancel keeps the focus in the combo until its text is a number within the allowed
    ''' range.
    ''' </summary>
    Private Sub cboLeft_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboLeft.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Perform field validation on this control before allowing the focus to leave

        If ValidateControl("cboLeft") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel


    End Sub

    Private Sub cboTop_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTop.TextChanged

        Dirty = True

    End Sub

    Private Sub cboTop_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTop.SelectedIndexChanged

        Dirty = True

    End Sub

    Private Sub cboTop_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboTop.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Perform field validation on this control before allowing the focus to leave

        If ValidateControl("cboTop") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel


    End Sub

    ''' <summary>
    ''' The form closes only if ModificationActions cleared Dirty, meaning ModificationSave returned
    ''' True; otherwise it warns and stays open so the values can be changed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error GoTo cmdSave_Click_Error

        Dim objCursor As Cursor

        objCursor = System.Windows.Forms.Cursor.Current
        ' The previous cursor is saved so it can be put back after the save; an error jumps to the
        ' handler without restoring it.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ModificationActions(qgModificationActionEnum.qgModificationActionSave)

        System.Windows.Forms.Cursor.Current = objCursor

        If Dirty Then
            DisplayWarningMessage("The printer adjustment could not be saved. ")
            Exit Sub
        End If

        Me.Close()

        Exit Sub

cmdSave_Click_Error:

        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = "frmPrinterAdjustment.cmdSave_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Restores the zero offset for the report's range. Index 2000 is the middle of the 4001 items
    ''' from -2 to 2, and index 1000 is the middle of the 2001 items from -1 to 1. Changing the
    ''' index also raises SelectedIndexChanged, which sets Dirty.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click

        If gObjReportValues.ReportId = 33 Then
            cboLeft.SelectedIndex = 2000
            cboTop.SelectedIndex = 2000
        Else
            cboLeft.SelectedIndex = 1000
            cboTop.SelectedIndex = 1000
        End If
    End Sub


    ''' <summary>
    ''' Errors raised during initialisation are shown to the user here instead of propagating out of
    ''' the Load event.
    ''' </summary>
    Private Sub frmPrinterAdjustment_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        On Error GoTo Form_Load_Error

        Initialise()

        Exit Sub

Form_Load_Error:
        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = "frmPrinterAdjustment.Form_Load"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' The order matters. UpdatePrinterTable first adds installed printers that are missing from
    ''' the table, so that the printer lookup in PopulateForm can find a newly installed default
    ''' printer.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo Initialise_Error


        'get the form icon for this form
        DisplayFormIcon(Me, HelpProvider1)

        Me.Text = "Printer Adjustment "
        SaveDefaultPrinter()

        lblDefaultPrinter.Text = gobjGlobalData.Defaultprinter
        UpdatePrinterTable()

        PopulateForm()

        ' Save stays disabled after population until the user next changes a value.
        EnableControls(qgFormStateEnum.qgFormStateDefault)

        Initialise = True

        Exit Function

Initialise_Error:

        Initialise = False

        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = "frmPrinterAdjustment.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Only the Save button depends on the state; any other value leaves it as it is.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo EnableControls_Error


        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault

                cmdSave.Enabled = False

            Case qgFormStateEnum.qgFormStateModification

                cmdSave.Enabled = True


        End Select

        Exit Sub

EnableControls_Error:

        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = "frmPrinterAdjustment.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub

    ''' <summary>
    ''' Worked example: from -1 with step 0.001, index 1000 is -1 + 1000 × 0.001 = 0, shown as
    ''' "0.000". The stored offsets loaded afterwards may replace that default.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo PopulateForm_Error

        Dim dblValue As Double

        'populate cbo
        If gObjReportValues.ReportId = 33 Then
            For dblValue = -2 To 2 Step 0.001
                cboLeft.Items.Add(Format(dblValue, "0.000"))
                cboTop.Items.Add(Format(dblValue, "0.000"))
            Next
            'setting default to zero
            cboLeft.SelectedIndex = 2000
            cboTop.SelectedIndex = 2000
        Else
            For dblValue = -1 To 1 Step 0.001
                cboLeft.Items.Add(Format(dblValue, "0.000"))
                cboTop.Items.Add(Format(dblValue, "0.000"))
            Next
            'setting default to zero
            cboLeft.SelectedIndex = 1000
            cboTop.SelectedIndex = 1000
        End If


        ' A false result means the printer or report was not found and a warning has already been
        ' shown, so the form is closed.
        If PopulatePrinterAdjustment() = False Then
            Me.Close()
        End If

        Exit Sub

PopulateForm_Error:

        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = "frmPrinterAdjustment.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Starts in Insert mode. It resolves the default printer's key and the current report's key.
    ''' If the current user has a printer stored for this report, that printer is used instead. If a
    ''' PrinterReport row exists for that printer, it is kept for updating. It returns False, after
    ''' showing a warning, when the printer or the report cannot be found.
    ''' </summary>
    Private Function PopulatePrinterAdjustment() As Boolean


        Dim objPrinters As New clsPrinters
        Dim objPrinter As clsPrinter
        Dim objreports As New clsReports
        Dim objPrinterReports As clsPrinterReports
        Dim objPrinterReport As clsPrinterReport
        Dim objPrinterDoc As New PrintDocument
        Dim objUserReportPrinters As New clsUserReportPrinters
        Dim objUserReportPrinter As New clsUserReportPrinter
        Dim lstrMessage As String

        On Error GoTo populatePrinterAdjustment_Error

        PopulatePrinterAdjustment = True
        ModificationMode = qgModificationModeEnum.qgModificationModeInsert

        SelectPrinterRecords(objPrinters)
        If IdentifyPrinterRecord(gobjGlobalData.Defaultprinter, objPrinters, mlngFKPrinter) = True Then

            SelectReportRecords(objreports)

            If IdentifyReportRecord(gObjReportValues.ReportId, objreports, mlngFKReport) = True Then
                If gobjVELRERIX.TorteTecSelectEntityByFK("UserReportPrinter", "Report", mlngFKReport, objUserReportPrinters, "") = True Then
                    ' If more than one row matches the current user, the last one in the
                    ' collection wins.
                    For Each objUserReportPrinter In objUserReportPrinters.CollectionObj
                        If objUserReportPrinter.FKUser = gobjGlobalData.CurrentUser.PKUser Then
                            mlngFKPrinter = objUserReportPrinter.FKPrinter
                        End If
                    Next
                End If

                objPrinterReports = New clsPrinterReports
                If gobjVELRERIX.TorteTecSelectEntityByFK("PrinterReport", "Report", mlngFKReport, objPrinterReports, "") = True Then
                For Each objPrinterReport In objPrinterReports.CollectionObj
                    ' When a row matches, the form switches to Update mode and shows the saved
                    ' offsets. If no row matches, it stays in Insert mode with the zero defaults.
                    If objPrinterReport.FKPrinter = mlngFKPrinter Then
                        mobjPrinterReport = objPrinterReport
                        ModificationMode = qgModificationModeEnum.qgModificationModeUpdate
                        cboLeft.Text = objPrinterReport.MarginOffsetLeft
                        cboTop.Text = objPrinterReport.MarginOffsetTop
                    End If
                Next
                End If
            Else
                lstrMessage = "Report could not be found in table. "
                DisplayWarningMessage(lstrMessage)
                Return False
            End If

        Else
            lstrMessage = "Printer could not be found in table. "
            DisplayWarningMessage(lstrMessage)
            PopulatePrinterAdjustment = False
            objPrinter = New clsPrinter
            Exit Function
        End If

        objPrinters = New clsPrinters
        ' The label is refreshed with the device name of the chosen printer, which may be the
        ' user's own printer rather than the default.
        If gobjVELRERIX.TorteTecSelectEntity("Printer", mlngFKPrinter, objPrinters) = True Then
            lblDefaultPrinter.Text = objPrinters.Item(1).DeviceName
        End If
        Exit Function
populatePrinterAdjustment_Error:

        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME + ".PopulatePrinterAdjustment"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' A zero offset pair means no record should exist. In Insert mode with both values zero,
    ''' nothing is written and the result stays True. In Update mode with both values zero, the
    ''' stored row is deleted. Example: a saved pair (0.5, 0) that is changed to (0.000, 0.000)
    ''' deletes the row, while (0.25, 0) is updated.
    ''' </summary>
    Private Function ModificationSave()

        On Error GoTo ModificationSave_Error

        Dim blnRtn As Boolean = True
        Dim objPrinterReport As clsPrinterReport

        If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then

            objPrinterReport = New clsPrinterReport
            With objPrinterReport
                .FKReport = mlngFKReport
                .MarginOffsetLeft = cboLeft.Text
                .MarginOffsetTop = cboTop.Text
                .FKPrinter = mlngFKPrinter
                If .MarginOffsetLeft = 0 And .MarginOffsetTop = 0 Then
                Else
                    ' The -1 passed here mirrors the -1 placeholder key used for new Printer rows
                    ' in UpdatePrinterTable.
                    blnRtn = gobjVELRERIX.TorteTecInsertEntity("PrinterReport", objPrinterReport, -1)
                End If
            End With

        Else

            With mobjPrinterReport
                .MarginOffsetLeft = cboLeft.Text
                .MarginOffsetTop = cboTop.Text

                If .MarginOffsetLeft = 0 And .MarginOffsetTop = 0 Then
                    blnRtn = gobjVELRERIX.TorteTecDeleteEntity("PrinterReport", mobjPrinterReport)
                Else
                    blnRtn = gobjVELRERIX.TorteTecUpdateEntity("PrinterReport", mobjPrinterReport)
                End If
            End With

        End If

        Return blnRtn

ModificationSave_Error:

        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME + ".ModificationSave"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Dirty is cleared only on a successful save, which disables Save and lets cmdSave_Click close
    ''' the form.
    ''' </summary>
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        On Error GoTo ModificationActions_Error

        Select Case vlngAction

            Case qgModificationActionEnum.qgModificationActionSave

                If ModificationSave() = True Then
                    Dirty = False
                End If

            Case qgModificationActionEnum.qgModificationActioncancel

                Me.Close()

        End Select


        Exit Sub

ModificationActions_Error:

        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = mstr_MODULE_NAME + ".ModificationActions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Adds a Printer row for each installed printer that has no row yet. The row gets a
    ''' placeholder key of -1 and an empty port, and is flagged as default when its name matches a
    ''' new PrintDocument's printer, which is the system default. The return value reflects only the
    ''' last insert attempted, and it is False when nothing needed inserting.
    ''' </summary>
    Public Function UpdatePrinterTable() As Boolean

        Dim blnInsertedOK As Boolean
        Dim j As Integer
        Dim objPrinters As New clsPrinters
        Dim objPrinterDoc As New PrintDocument
        Dim objPrinter As clsPrinter
        Dim strInstalledPrinter As String

        On Error GoTo Update_Printer_Error

        'builds list of printers in use on the system 
        SelectPrinterRecords(objPrinters)
        For Each strInstalledPrinter In PrinterSettings.InstalledPrinters
            objPrinter = New clsPrinter
            If IdentifyPrinterRecord(strInstalledPrinter, objPrinters, j) = False Then
                With objPrinter
                    .DeviceName = strInstalledPrinter
                    .PKPrinter = -1
                    .Port = ""
                    If objPrinterDoc.PrinterSettings.PrinterName = strInstalledPrinter Then
                        .DefaultPrinter = True
                    Else
                        .DefaultPrinter = False
                    End If
                End With
                blnInsertedOK = gobjVELRERIX.TorteTecInsertEntity("Printer", objPrinter, -1)
            End If
        Next
        objPrinter = Nothing
        objPrinters = Nothing

        Return blnInsertedOK

Update_Printer_Error:
        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = "frmPrinterAdjustment.UpdatePrinterTable"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' The numeric check comes first so that CDbl never sees non-numeric text. The bounds are
    ''' inclusive: for report 33 the range is -2 to 2, and otherwise it is -1 to 1, matching the
    ''' combo lists. Example: "1.5" is accepted for report 33 but rejected for any other report.
    ''' </summary>
    Private Function ValidateControl(ByVal vstrControl As String) As Boolean

        On Error GoTo ErrorHandler

        'set the initial return value
        ValidateControl = True


        ' Control names not listed here pass, because the result was preset to True.
        Select Case vstrControl

            Case Is = "cboTop"

                If Not IsNumeric(cboTop.Text) Then
                    DisplayValidationMessage("A numeric value must be entered. ")
                    cboTop.Focus()
                    Return False
                End If

                If gObjReportValues.ReportId = 33 Then
                    If CDbl(cboTop.Text) > 2 Or CDbl(cboTop.Text) < -2 Then
                        DisplayValidationMessage("A value must be entered between 2 and -2. ")
                        cboTop.Focus()
                        Return False
                    End If
                Else
                    If CDbl(cboTop.Text) > 1 Or CDbl(cboTop.Text) < -1 Then
                        DisplayValidationMessage("A value must be entered between 1 and -1. ")
                        cboTop.Focus()
                        Return False
                    End If
                End If

            Case Is = "cboLeft"

                If Not IsNumeric(cboLeft.Text) Then
                    DisplayValidationMessage("A numeric value must be entered. ")
                    cboLeft.Focus()
                    Return False
                End If


                If gObjReportValues.ReportId = 33 Then
                    If CDbl(cboLeft.Text) > 2 Or CDbl(cboLeft.Text) < -2 Then
                        DisplayValidationMessage("A value must be entered between 2 and -2. ")
                        cboLeft.Focus()
                        Return False
                    End If
                Else
                    If CDbl(cboLeft.Text) > 1 Or CDbl(cboLeft.Text) < -1 Then
                        DisplayValidationMessage("A value must be entered between 1 and -1. ")
                        cboLeft.Focus()
                        Return False
                    End If
                End If

        End Select

        Exit Function

ErrorHandler:

        ValidateControl = False

        With Err
            If UCase(.Source) = "EvlaLio" Then
                .Source = "frmPrinterAdjustment.ValidateControl"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

End Class
