''' <summary>
''' Dialog that asks whether to process only the selected records or all records. The caller sets
''' SelectedRows and TotalNumberOfRows before the form loads, because Load copies them into the two
''' radio button captions once and later changes are not shown. Changing a radio button's checked
''' state writes the matching SyncSelection value, and the caller reads SyncSelection after the main
''' button closes the form.
''' </summary>
Public Class frmProcessUpdatesSelection

#Region "Private Variables"

    ''' <summary>
    ''' Nothing gives this enum field its zero value, which stays until the caller sets the property
    ''' or a radio button's CheckedChanged fires.
    ''' </summary>
    Private _lngenmSyncSelection As GalneRen.Payroll.Enums.SyncSelection = Nothing
    Private _intTotalNumberOfRows As Integer
    Private _intSelectedRows As Integer
#End Region

#Region "Public Properties"
    Public Property SyncSelection() As GalneRen.Payroll.Enums.SyncSelection
        Get
            Return _lngenmSyncSelection
        End Get
        Set(ByVal Value As GalneRen.Payroll.Enums.SyncSelection)
            _lngenmSyncSelection = Value
        End Set
    End Property

    Public Property SelectedRows() As Integer
        Get
            Return _intSelectedRows
        End Get
        Set(ByVal Value As Integer)
            _intSelectedRows = Value
        End Set
    End Property
    Public Property TotalNumberOfRows() As Integer
        Get
            Return _intTotalNumberOfRows
        End Get
        Set(ByVal Value As Integer)
            _intTotalNumberOfRows = Value
        End Set
    End Property
#End Region

#Region "Private Events"

#Region "Initialise"
    ''' <summary>
    ''' With SelectedRows 3 and TotalNumberOfRows 120 the captions become "Process 3 selected
    ''' records only" and "Process all 120 records"; any exception goes to gobjMessage instead of
    ''' leaving Load.
    ''' </summary>
    Private Sub Initialise()
        Try
            radProcessSelected.Text = "Process " & CStr(SelectedRows) & " selected records only"
            radProcessAll.Text = "Process all " & CStr(TotalNumberOfRows) & " records"
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub
#End Region

#Region "Form Events"
    Private Sub frmProcessUpdatesSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialise()
    End Sub

    Private Sub radProcessSelected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radProcessSelected.CheckedChanged
        _lngenmSyncSelection = GalneRen.Payroll.Enums.SyncSelection.SelectedRows
    End Sub

    Private Sub radProcessAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radProcessAll.CheckedChanged
        _lngenmSyncSelection = GalneRen.Payroll.Enums.SyncSelection.AllRows
    End Sub

    ''' <summary>
    ''' The choice is already stored by the CheckedChanged handlers, so this only closes the form.
    ''' </summary>
    Private Sub btnMainAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainAction.Click
        Me.Close()
    End Sub
#End Region

#End Region

End Class
