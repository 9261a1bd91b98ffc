' Shows a list of business-layer messages in a grid inside a dialog. The caller sets the title,
' the print and export flags and the message list through the properties before the form loads. On
' Load the form applies its design and icon, then Populate sets the header, shows or hides the
' buttons and fills the grid. Exceptions are reported through gobjMessage.DisplayExceptionError
' and are not rethrown.
Imports BRASAVEL

Public Class frmDisplayErrors

    Private mstrFormTitle As String
    Private mblnAllowPrinting As Boolean
    Private mblnAllowExporting As Boolean
    ''' <summary>
    ''' Starts as an empty list, so the grid shows no rows if the caller never assigns BLLErrors.
    ''' </summary>
    Private mlsBLLErrors As New List(Of clsBLLMessage)

#Region "Properties"

    ''' <summary>
    ''' Read only once, during Load, so changes made after the form is shown do not refresh the
    ''' grid.
    ''' </summary>
    Public Property BLLErrors() As List(Of clsBLLMessage)
        Get
            Return mlsBLLErrors
        End Get
        Set(ByVal value As List(Of clsBLLMessage))
            mlsBLLErrors = value
        End Set
    End Property

    Public Property FormTitle() As String
        Get
            Return mstrFormTitle
        End Get
        Set(ByVal value As String)
            mstrFormTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Like AllowExporting, this is applied only at load time to set button visibility.
    ''' </summary>
    Public Property AllowPrinting() As Boolean
        Get
            Return mblnAllowPrinting
        End Get
        Set(ByVal value As Boolean)
            mblnAllowPrinting = value
        End Set
    End Property

    Public Property AllowExporting() As Boolean
        Get
            Return mblnAllowExporting
        End Get
        Set(ByVal value As Boolean)
            mblnAllowExporting = value
        End Set
    End Property

#End Region

#Region "Form Events"

    ''' <summary>
    ''' If the design or icon step throws, Initialise is skipped and the grid stays empty.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim loDesign As New NORMEVEX.Design.clsDesign()
        Try
            loDesign.SetFormDesign(Me)
            DisplayFormIcon(Me)
            Initialise()
        Catch loEx As Exception
            gobjMessage.DisplayExceptionError(loEx)
        End Try
    End Sub
#End Region

#Region "Form Initialise and Population"

    Private Function Initialise()
        Dim lblnResult As Boolean = True
        Dim lobjMessage As New clsBLLMessage
        Try
            Populate()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnResult
    End Function

    Private Function Populate()
        Dim lblnResult As Boolean = True
        Dim objclsTALMEVIKDataGridView As New NORMEVEX.clsDataGridView
        Try
            ' In VB, Nothing compares equal to "", so an unset title gives a header of "Error" and
            ' leaves the window caption unchanged.
            If mstrFormTitle <> "" Then
                lblHeaderTitle.Text = mstrFormTitle
                Me.Text = mstrFormTitle
            Else
                lblHeaderTitle.Text = "Error"
            End If

            If mblnAllowPrinting Then
                btnPrint.Visible = True
            Else
                btnPrint.Visible = False
            End If

            If mblnAllowExporting Then
                btnExport.Visible = True
            Else
                btnExport.Visible = False
            End If

            ' Points the helper at dgvErrors before it fills that grid from the message list.
            objclsTALMEVIKDataGridView.dgvControl = dgvErrors
            objclsTALMEVIKDataGridView.PopulateBLLMessages(objclsTALMEVIKDataGridView, mlsBLLErrors)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnResult
    End Function

#End Region

#Region " Button Events "

    'Close Button
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        'close form
        Me.Close()
    End Sub

#End Region

End Class
