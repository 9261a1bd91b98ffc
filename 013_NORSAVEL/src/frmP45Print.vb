' Prints a P45 report for the company or employee selected in the main form's tree. Loading runs
' Initialise, which sets the icon and then calls PopulateForm, SetDefaults and EnableControls in
' turn; as shown, those three do nothing but handle errors. The P45 button builds report values
' from the prefix of the selected node's name and sends report 33 to InitReport or RunReportDll,
' depending on a global Crystal flag. The plain-paper button always sends report 163 through
' RunReportDll, using the shared global report-values object. Click and Load handlers display
' errors, while helper routines re-raise them to their caller.
Option Strict Off
Option Explicit On

Imports VELRERIX
Friend Class frmP45Print
	Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmP45Print"

    Private mcolTaxDistricts As clsTaxDistricts    'Tax Districts Collection
    ''' <summary>
    ''' Only read or written through Submit; nothing in this form sets it.
    ''' </summary>
    Private mblnSubmit As Boolean 'States whether the form is submitting or cancelling

    Public Property Submit() As Boolean
        Get
            Submit = mblnSubmit
        End Get
        Set(ByVal Value As Boolean)
            mblnSubmit = Value
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrorHandler

        Me.Close()

        Exit Sub
ErrorHandler:
        ' The source is relabelled only when the error came from NORSAVEL, compared
        ' case-insensitively, so errors from other components keep their own source.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmP45Print.cmdCancel_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub cmdPrintP45_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintP45.Click

        On Error GoTo ErrorHandler

        ' PrintP45 displays its own errors, so this handler only sees failures outside it.
        Call PrintP45()

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmP45Print.cmdPrintP45_Click"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Sub frmP45Print_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        ' Initialise re-raises its errors, so they are displayed by this handler.
        Call Initialise()
        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmP45Print.Form_Load"
        Call DisplayErrorMessage(Err)
    End Sub

    Private Function Initialise() As Boolean
        On Error GoTo ErrorHandler

        Call DisplayFormIcon(Me)
        Call PopulateForm()
        Call SetDefaults()
        Call EnableControls()
        Exit Function
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmP45Print.Initialise"
        ' Re-raising passes the error up to frmP45Print_Load, which displays it.
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)
    End Function

    Private Sub EnableControls()
        ' Description - Enable or disable specific controls depending on the values
        '               of other variables

        On Error GoTo ErrorHandler

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmP45Print.EnableControls"
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' SetDefaults has no error handler and returns False, and Initialise ignores that result.
    ''' </summary>
    Function SetDefaults()

        Dim dtmCurrentDate As Date

        SetDefaults = False

    End Function

    Private Sub PopulateForm()
        Const mstrFUNCTION_NAME As String = "PopulateForm"

        On Error GoTo ErrorHandler

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmP45Print.PopulateForm"
        Err.Raise(Err.Number, Err.Source, Err.Description, Nothing, Nothing)
    End Sub
    Private Sub PrintP45()

        Dim objFrmMain As frmMain
        Dim objFrm As Form

        Dim blnInCollection As Boolean
        Dim ds As DataSet = New DataSet
        Dim blnPrintSuccess As Boolean
        Dim objReportValues As clsReportValues
        Dim mcolValues As Collection

        On Error GoTo ErrorHandler

        ' If frmMain is not open, this yields Nothing, and the node lookup below then fails into
        ' the handler.
        objFrmMain = CType(Application.OpenForms.Item("frmMain"), frmMain)
        objReportValues = New clsReportValues
        ' The id comes from the global current company or employee, not from the node name. Any
        ' node whose name starts with neither "Com" nor "Emp" leaves both ids unset, yet the
        ' report still runs.
        If LeftString(objFrmMain.tvwCompany.SelectedNode.Name, 3) = "Com" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf LeftString(objFrmMain.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
            objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        End If
        objReportValues.ReportId = 33
        ' Only the InitReport path receives objReportValues; RunReportDll gets the report id and
        ' an empty DataSet.
        If gobjGlobalData.CrystalP45 = True Then
            objReportValues.SSRS = False
            InitReport(objReportValues, Nothing)
        Else
            objReportValues.SSRS = True
            RunReportDll(33, ds, False, Nothing)
        End If

        objReportValues = Nothing

        objFrmMain = Nothing
        Exit Sub
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmP45Print.PrintP45"
        Call DisplayErrorMessage(Err)
    End Sub

   
    Private Sub cmdPrintPlainPaperP45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPlainPaperP45.Click

        Dim objFrmMain As frmMain
        Dim objFrm As Form

        Dim blnInCollection As Boolean
        Dim ds As DataSet = New DataSet
        Dim blnPrintSuccess As Boolean
        Dim mcolValues As Collection

        On Error GoTo ErrorHandler

        objFrmMain = CType(Application.OpenForms.Item("frmMain"), frmMain)
        ' Fills the shared global rather than a local, and clears it after the run so it does not
        ' outlive this print.
        gObjReportValues = New clsReportValues
        If LeftString(objFrmMain.tvwCompany.SelectedNode.Name, 3) = "Com" Then
            gObjReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        ElseIf LeftString(objFrmMain.tvwCompany.SelectedNode.Name, 3) = "Emp" Then
            gObjReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
        End If
        gObjReportValues.ReportId = 163
        gObjReportValues.SSRS = True
        RunReportDll(163, ds, False, Nothing)

        gObjReportValues = Nothing
        objFrmMain = Nothing
        Exit Sub
ErrorHandler:
        ' The global is also cleared on failure, so a half-built object is not left behind.
        gObjReportValues = Nothing
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmP45Print.cmdPrintPlainPaperP45_Click"
        Call DisplayErrorMessage(Err)
    End Sub

End Class
