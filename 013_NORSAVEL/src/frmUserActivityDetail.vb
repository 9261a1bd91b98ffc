Option Explicit On

''' <summary>
''' Detail of one activity from the user activity list: its subject, description, dates, progress
''' and the progress history recorded against it. The activity can be set to In Progress or marked
''' as complete here; the list that opened the form is then refreshed with the new progress.
''' </summary>
Public Class frmUserActivityDetail

    Private mfrmUserActivity As frmUserActivity
    Private mintPKActivity As Integer
    Private mintPKCompany As Integer
    Private objMessage As NORMEVEX.Message.clsMessage

    Sub New(ByVal vfrmUserActivity As frmUserActivity, ByVal vintPKActivity As Integer, ByVal vintPKCompany As Integer)
        InitializeComponent()
        mfrmUserActivity = vfrmUserActivity
        mintPKActivity = vintPKActivity
        mintPKCompany = vintPKCompany
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmUserActivityDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New NORMEVEX.Design.clsDesign
        objDesign.SetFormDesign(Me)
        PopulateForm()

    End Sub

    Private Sub PopulateForm()

        Dim dtActivity As New DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable()
        Dim dtActivityDetail As New DORVAVO.Datasets.Standard.dstActivityDetail.tblActivityDetailDataTable()
        Dim bllActivity As New BRASAVEL.clsActivity
        Dim bllActivityDetail As New BRASAVEL.clsActivityDetail
        Dim objCompanys As New VELRERIX.clsCompanys

        Try
            txtCompany.Text = ""
            If gobjVELRERIX.TorteTecSelectEntity("Company", mintPKCompany, objCompanys) Then
                txtCompany.Text = objCompanys.Item(1).CompanyName
            End If

            If bllActivity.GetActivityRow(mintPKActivity, dtActivity) AndAlso dtActivity.Rows.Count > 0 Then
                txtSubject.Text = dtActivity(0).strSubject
                txtDescription.Text = dtActivity(0).strDescription
                txtDueDate.Text = DateText(dtActivity(0).dtmDueDate)
                txtProgress.Text = ProgressText(dtActivity(0).lngenmProgress)
                btnInProgress.Enabled = (dtActivity(0).lngenmProgress <> GalneRen.WorkManagement.Enums.ActivityProgress.In_Progress _
                                         And dtActivity(0).lngenmProgress <> GalneRen.WorkManagement.Enums.ActivityProgress.Complete)
                btnMarkAsComplete.Enabled = (dtActivity(0).lngenmProgress <> GalneRen.WorkManagement.Enums.ActivityProgress.Complete)
            End If

            dgvActivityDetail.Rows.Clear()
            If bllActivityDetail.GetRowsByFKActivity(mintPKActivity, dtActivityDetail) Then
                For Each drActivityDetail As DORVAVO.Datasets.Standard.dstActivityDetail.tblActivityDetailRow In dtActivityDetail.Rows
                    dgvActivityDetail.Rows.Add(DateText(drActivityDetail.dtmStart), DateText(drActivityDetail.dtmEnd), ProgressText(drActivityDetail.lngenmProgress))
                Next
            End If

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Function DateText(ByVal vdtmDate As Date) As String
        ' Unset dates hold the default column value and are shown blank.
        If vdtmDate <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
            Return ""
        End If
        Return vdtmDate.ToString("dd/MM/yyyy HH:mm")
    End Function

    Private Function ProgressText(ByVal vintProgress As Integer) As String
        ' In_Progress is shown as "In Progress", as the activity list shows it.
        Return [Enum].GetName(GetType(GalneRen.WorkManagement.Enums.ActivityProgress), vintProgress).Replace("_", " ")
    End Function

    Private Sub btnInProgress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInProgress.Click
        SetProgress(GalneRen.WorkManagement.Enums.ActivityProgress.In_Progress)
    End Sub

    Private Sub btnMarkAsComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarkAsComplete.Click
        SetProgress(GalneRen.WorkManagement.Enums.ActivityProgress.Complete)
    End Sub

    ''' <summary>
    ''' Saves the activity with its new progress, then the progress history record, and shows the
    ''' new progress in the list that opened this form.
    ''' </summary>
    Private Sub SetProgress(ByVal venmProgress As GalneRen.WorkManagement.Enums.ActivityProgress)

        Dim dtActivity As New DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable()
        Dim colMessages As New List(Of BRASAVEL.clsBLLMessage)
        Dim bllActivity As New BRASAVEL.clsActivity
        Dim bllActivityDetail As New BRASAVEL.clsActivityDetail

        Try
            If bllActivity.GetActivityRow(mintPKActivity, dtActivity) AndAlso dtActivity.Rows.Count > 0 Then
                dtActivity(0).lngenmProgress = venmProgress
                If venmProgress = GalneRen.WorkManagement.Enums.ActivityProgress.Complete Then
                    dtActivity(0).lngenmState = GalneRen.WorkManagement.Enums.ActivityState.Complete
                    dtActivity(0).dtmActualEnd = Date.Now()
                    dtActivity(0).dblActualDuration = (dtActivity(0).dtmActualEnd - dtActivity(0).dtmActualStart).TotalHours
                ElseIf dtActivity(0).dtmActualStart <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                    dtActivity(0).dtmActualStart = Date.Now()
                End If

                If bllActivity.UpdateRow(dtActivity(0), colMessages) Then
                    If Not bllActivityDetail.SaveActivityDetail(venmProgress, mintPKActivity, dtActivity(0).lngFKAssignedTo) Then
                        Throw New Exception("Unable to save Activity Detail")
                    End If
                    If Not mfrmUserActivity Is Nothing AndAlso Not mfrmUserActivity.IsDisposed Then
                        mfrmUserActivity.RefreshDataGrid(ProgressText(venmProgress))
                    End If
                End If
            End If

        Catch ex As Exception
            objMessage = New NORMEVEX.Message.clsMessage
            objMessage.DisplayExceptionError(ex)
        End Try

        PopulateForm()

    End Sub

End Class
