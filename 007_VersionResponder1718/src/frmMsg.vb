' Shows a bulletin notice to one user, records the response in tblUser, and then ends the
' application. Callers set BulletinPath, BulletinNumber, PKUser and AppVariant before the form
' loads. A successful View calls CloseApp(True). Close and the FormClosed event call
' CloseApp(False). CloseApp writes to the database only when the user viewed the bulletin or
' ticked chkShow.
Imports System.Data.SqlClient
Public Class frmMsg
    Private mstrBulletinPath As String
    Private mlngPKUser As Long
    Private mlngBulletinNumber As Long
    Private mstrAppVariant As String

    Public Property AppVariant() As String
        Get
            Return mstrAppVariant
        End Get
        Set(ByVal Value As String)
            mstrAppVariant = Value
        End Set
    End Property

    Public Property BulletinNumber() As Long
        Get
            Return mlngBulletinNumber
        End Get
        Set(ByVal Value As Long)
            mlngBulletinNumber = Value
        End Set
    End Property

    Public Property PKUser() As Long
        Get
            Return mlngPKUser
        End Get
        Set(ByVal Value As Long)
            mlngPKUser = Value
        End Set
    End Property


    Public Property BulletinPath() As String
        Get
            Return mstrBulletinPath
        End Get
        Set(ByVal Value As String)
            mstrBulletinPath = Value
        End Set
    End Property

    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        ' An empty path does nothing. A failed open leaves the form showing, so the user can still
        ' close it.
        If BulletinPath.Length > 0 Then
            If OpenDocument(BulletinPath) Then
                CloseApp(True)
            Else
                MsgBox("Unable to open bulletin" & vbNewLine & BulletinPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the document to the program the operating system associates with it. Any exception
    ''' from Process.Start becomes False instead of propagating.
    ''' </summary>
    Function OpenDocument(ByVal DocName As String) As Boolean
        Try
            System.Diagnostics.Process.Start(DocName)
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        CloseApp(False)
    End Sub

    Private Sub frmMsg_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseApp(False)
    End Sub

    ''' <summary>
    ''' blnView is True only after a successful view. When neither blnView nor chkShow is set,
    ''' nothing is written, and the End statement below still terminates the process.
    ''' </summary>
    Private Sub CloseApp(ByVal blnView As Boolean)
        Dim lngCount As Long
        Dim blnConnect As Boolean
        Dim cmdCommand As New SqlCommand
        Dim cnCon As SqlConnection = Nothing
        Dim cmdCom As New SqlClient.SqlCommand

        Try
            If chkShow.Checked Or blnView Then
                ' Calls SetConnection with TaxYear up to ten times and stops at the first call
                ' that returns True.
                For lngCount = 1 To 10

                    blnConnect = SetConnection(cnCon, TaxYear)
                    If blnConnect = True Then
                        Exit For
                    End If
                Next

                cmdCom = New SqlClient.SqlCommand
                With cmdCom
                    ' Stores this bulletin number against the user, so it is recorded even when
                    ' chkShow is clear.
                    .CommandText =
                            "Update tblUser set lngBulletinNumber = @BulletinNumber" & _
                            " Where lngPKUSER = @PKUser"
                    .Parameters.AddWithValue("@BulletinNumber", BulletinNumber)
                    .Parameters.AddWithValue("@PKUser", PKUser)
                    .CommandType = CommandType.Text
                    .Connection = cnCon
                End With
                lngCount = cmdCom.ExecuteNonQuery

                cmdCom = New SqlClient.SqlCommand
                With cmdCom
                    ' A ticked chkShow stores 1 in blnHideBulletinMsg and a clear one stores 0, so
                    ' viewing without the tick resets the flag.
                    If chkShow.Checked Then
                        .CommandText = "Update tblUser set blnHideBulletinMsg = 1 " & _
                            "Where lngPKUSER = @PKUser"
                    Else
                        .CommandText = "Update tblUser set blnHideBulletinMsg = 0 " & _
                            "Where lngPKUSER = @PKUser"
                    End If
                    .Parameters.AddWithValue("@PKUser", PKUser)
                    .CommandType = CommandType.Text
                    .Connection = cnCon
                End With
                lngCount = cmdCom.ExecuteNonQuery
                cnCon.Close()
            End If

            End

        Catch ex As Exception
            MsgBox("Error in CloseApp" & vbNewLine & ex.Message)
        Finally
            ' Runs on every path, including exceptions thrown after connecting, and is skipped
            ' when no connection object was assigned.
            If cnCon IsNot Nothing Then cnCon.Close()
        End Try
    End Sub

    Private Sub frmMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' AppVariant must be set before the form is shown, because the icon is chosen here at
        ' load.
        DisplayFormIcon(Me, AppVariant)

    End Sub
End Class
