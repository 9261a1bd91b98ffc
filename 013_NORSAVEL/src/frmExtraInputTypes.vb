' Shows a fixed, read-only reference list that pairs a caption for each extra input field with its
' short code, such as "Tax Code" with TAX. On load, Initialise sets the form icon, then
' PopulateForm sets up the list view's two detail columns before PopulateListView adds the rows.
' The helper procedures re-raise any error with their own procedure name as its source, and the
' Load and Close handlers show the error to the user. Pressing F1 opens help for this form, and
' the close button closes it.
Option Strict Off
Option Explicit On

Imports VELRERIX.modModificationMode
Imports VELRERIX.modMain

Friend Class frmExtraInputTypes
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------
    ' Module Name           :   frmExtraInputTypes
    '
    ' Description           :   Form to list the Extra Input Types
    '------------------------------------------------------------------------------------

    ' Declare class level constants
    Private Const mstr_MODULE_NAME As String = "frmExtraInputTypes" ' Name of the module

    ' Declare class level modificationmode variable
    Private mlngModificationMode As modEnums.qgModificationModeEnum
    Private mlngPKCompany As Integer

    Private mobjEmployee As VELRERIX.clsEmployee


    '------------------------------------------------------------------------------------
    ' Property Name             :   PKCompany
    '
    ' Description               :   Read/Write - Sets or returns the PKCompany class level
    '                               variable
    '------------------------------------------------------------------------------------
    Private Property PKCompany() As Integer
        Get

            PKCompany = mlngPKCompany

        End Get

        Set(ByVal Value As Integer)

            mlngPKCompany = Value

        End Set
    End Property

    '------------------------------------------------------------------------------------
    ' Property Name             :   ModificationMode
    '
    ' Description               :   Read/Write - Sets or returns the Modification Mode
    '                               class level variable
    '------------------------------------------------------------------------------------
    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get

            ' Assigning to the property name sets the value that the Get returns.
            ModificationMode = mlngModificationMode

        End Get

        Set(ByVal Value As modEnums.qgModificationModeEnum)

            ' The mode is kept in the field for callers to set and read back; none of the shown
            ' procedures branch on it.
            mlngModificationMode = Value

        End Set
    End Property


    '------------------------------------------------------------------------------------
    ' Procedure Name           :    frmExtraInputTypes_KeyDown
    '
    ' Description               :   show help if user presses F1
    '
    '------------------------------------------------------------------------------------
    Private Sub frmExtraInputTypes_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Every key other than F1 falls through without any action.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub


    '------------------------------------------------------------------------------------
    ' Procedure Name           :    cmdClose_Click
    '
    ' Description               :   Close the form
    '
    '------------------------------------------------------------------------------------
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        ' Any runtime error in this handler jumps to ErrLabel instead of escaping the click event.
        On Error GoTo ErrLabel

        Me.Close()

        Exit Sub

ErrLabel:

        With Err()
            ' UCase makes the test case-insensitive. Only the generic source value is replaced, so
            ' a more specific source set by a deeper procedure is left as it was.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmExtraInputTypes.cmdClose_Click"
            End If
            ' This handler shows the error instead of re-raising it, because nothing above an
            ' event handler in this form would catch a raised error.
            Call DisplayErrorMessage(Err)
        End With

    End Sub


    '------------------------------------------------------------------------------------
    ' Procedure Name           :    frmExtraInputTypes_Load
    '
    ' Description               :   Initialise the form
    '
    '------------------------------------------------------------------------------------
    Private Sub frmExtraInputTypes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        ' The Boolean result is ignored. A failure here arrives as an error re-raised by
        ' Initialise, which ErrLabel then displays.
        Call Initialise()

        Exit Sub

ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmExtraInputTypes.Form_Load"
            End If
            Call DisplayErrorMessage(Err)
        End With

    End Sub


    '------------------------------------------------------------------------------------
    ' Procedure Name           :    Initialise
    '
    ' Description               :   Initialise the form
    '
    '------------------------------------------------------------------------------------
    Private Function Initialise() As Boolean

        ' Errors are not shown here. ErrLabel re-raises them so that the Load handler displays
        ' them once.
        On Error GoTo ErrLabel

        DisplayFormIcon(Me)

        ' Populate controls on the form
        Call PopulateForm()

        ' Populate LVW with required items
        Call PopulateListView()

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmExtraInputTypes.Initialise"
            End If
            ' The error is re-raised with its original number and description and only the source
            ' changed, so the Load handler reports which procedure failed.
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    '------------------------------------------------------------------------------------
    ' Procedure Name           :    PopulateListView
    '
    ' Description               :   Populate the list view with data to be displayed
    '
    '------------------------------------------------------------------------------------
    Private Function PopulateListView() As Boolean

        On Error GoTo ErrLabel

        ' The result stays False until every row has been added. On the error path the error is
        ' re-raised, so the caller never receives a partial True.
        PopulateListView = False

        Dim loCursor As System.Windows.Forms.Cursor
        Dim loListItem As System.Windows.Forms.ListViewItem
        Dim loListSubItem As System.Windows.Forms.ListViewItem.ListViewSubItem

        ' The current cursor is saved so it can be put back once the rows are built, while the
        ' wait cursor shows during the rebuild.
        loCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With lvwBatch

            ' The list is hidden while it is cleared and refilled. It becomes visible again after
            ' the Tax Code row, and the later Visible = True lines keep it visible.
            .Visible = False

            ' Clear items from the list to be populated
            .Items.Clear()

            ' Hide the header
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None

            ' Employee number code
            loListItem = .Items.Add("Employee Number")
            ' Each row follows the same pattern: the caption goes in the first column, and an
            ' empty sub-item is added and then given the short code, which appears in the second
            ' column.
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "EMP NO"

            ' Hours this period
            loListItem = .Items.Add("Hours This Period *")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "HOURS"

            ' Holiday hours
            loListItem = .Items.Add("Holiday Hours *")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "HOL HOURS"

            ' Tax code
            loListItem = .Items.Add("Tax Code")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "TAX"
            ' From this point on the list is visible, so the remaining rows are added while it is
            ' shown.
            .Visible = True

            ' Bank sort code
            loListItem = .Items.Add("Bank Sort Code")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "SORT"
            .Visible = True

            ' Bank account number
            loListItem = .Items.Add("Bank Account Number")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "ACC"
            .Visible = True

            ' Annual Salary
            loListItem = .Items.Add("Annual Salary")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "SAL"
            .Visible = True

            ' Hourly rate
            loListItem = .Items.Add("Hourly Rate")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "HRRATE"
            .Visible = True

            ' Holiday accrued included in basic pay
            loListItem = .Items.Add("Accrued Holiday Paid *")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "HPAY"
            .Visible = True

            ' Week 1 / Month 1
            loListItem = .Items.Add("W1M1")
            ' In this row the caption and the code are the same text, W1M1.
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "W1M1"
            .Visible = True

            ' Non Std Holidays
            loListItem = .Items.Add("Holiday Days *")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "HOL DAYS"
            .Visible = True

            ' Standard Hours
            loListItem = .Items.Add("Standard Hours")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "STD HRS"
            .Visible = True

            ' Basic this period
            loListItem = .Items.Add("Basic this Period *")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "BASIC"
            .Visible = True

            ' Number of weeks this period
            loListItem = .Items.Add("Number of Weeks *")
            loListSubItem = loListItem.SubItems.Add("")
            loListSubItem.Text = "NOWEEKS"
            .Visible = True

        End With

        ' The saved cursor is restored only on the success path; ErrLabel does not touch it.
        System.Windows.Forms.Cursor.Current = loCursor

        ' Clearing the local references leaves the items owned only by lvwBatch.
        loListItem = Nothing
        loListSubItem = Nothing

        ' True is reached only after all thirteen rows, from Employee Number through Number of
        ' Weeks, have been added.
        PopulateListView = True

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmExtraInputTypes.PopulateListView"
            End If
            ' The error is re-raised to Initialise with this procedure's name as its source if it
            ' still had the generic one.
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    '------------------------------------------------------------------------------------
    ' Procedure Name           :    PopulateForm
    '
    ' Description               :   Populate the form with the correct items
    '
    '------------------------------------------------------------------------------------
    Private Sub PopulateForm()

        On Error GoTo ErrLabel

        ' Each header returned by Columns.Add is kept just long enough to set its width.
        Dim loColumnHeader As System.Windows.Forms.ColumnHeader

        With lvwBatch
            ' Details view is needed so the columns, sub-items and grid lines added here are
            ' displayed.
            .View = System.Windows.Forms.View.Details
            .GridLines = True
            ' HideSelection removes the selection highlight whenever the list loses focus.
            .HideSelection = True
            ' Both columns have empty header text, since PopulateListView hides the header row
            ' anyway.
            loColumnHeader = .Columns.Add("")
            ' The values 2806 and 1200 are passed through TwipsToPixelsXNET to set the pixel
            ' widths. The caption column is given about 2.3 times the width of the code column.
            loColumnHeader.Width = TwipsToPixelsXNET(2806)
            loColumnHeader = .Columns.Add("")
            loColumnHeader.Width = TwipsToPixelsXNET(1200)
        End With

        Exit Sub

ErrLabel:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmExtraInputTypes.PopulateForm"
            End If
            ' The error is re-raised with its source set to this procedure, so Initialise passes
            ' it on to the Load handler, which displays it.
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub


End Class
