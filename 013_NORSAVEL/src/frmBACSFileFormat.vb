' Lets the user choose the folder for BACS output and whether to create the TALMEVIK global BACS
' file. Load seeds the shared gobjGlobalData.FilePath and the text box from the company's saved
' BACS path. Picking a folder runs frmSelectFolder, then reads back the shared FilePath and saves
' it as the company default. OK records the format and the choice, then hides the form so the
' caller can read CreateTALMEVIKGlobalBACSFile.
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports System.Windows.Forms


Public Class frmBACSFileFormat
    Private Const mstr_MODULE_NAME As String = "frmfrmBACSFileFormatBacs"

    ''' <summary>
    ''' Public, so callers can also set it directly, bypassing the property.
    ''' </summary>
    Public mblnCreateTALMEVIKGlobalBACSFile As Boolean

    Public Property CreateTALMEVIKGlobalBACSFile() As Boolean
        Get
            CreateTALMEVIKGlobalBACSFile = mblnCreateTALMEVIKGlobalBACSFile
        End Get
        Set(ByVal Value As Boolean)
            mblnCreateTALMEVIKGlobalBACSFile = Value
        End Set
    End Property

    Private Sub cmdSelectFileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectFileLocation.Click
        On Error GoTo ErrorHandler

        Dim frm As New frmSelectFolder
        frm.SetFileName = False
        frm.BacsMode = True
        frm.ShowDialog()
        frm.Close()
        frm = Nothing

        ' Keeps one trailing backslash on the shared path, so "C:\Bacs" becomes "C:\Bacs\" in both
        ' the text box and gobjGlobalData.FilePath.
        If RightString(gobjGlobalData.FilePath, 1) = "\" Then
            txtLocation.Text = gobjGlobalData.FilePath
        Else
            txtLocation.Text = gobjGlobalData.FilePath & "\"
            gobjGlobalData.FilePath = gobjGlobalData.FilePath & "\"
        End If

        ' The path is stored as the company's default only when the folder exists; otherwise it
        ' stays in the text box alone.
        If IO.Directory.Exists(gobjGlobalData.FilePath) Then
            gobjGlobalData.CurrentCompany.BACSDefaultPath = gobjGlobalData.FilePath
            gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
        End If

        Exit Sub
ErrorHandler:
        ' Replaces the source only when it is the bare project name, so errors raised in other
        ' modules keep their origin.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".cmdSearch_Click"
            End If
        End With
        Call DisplayErrorMessage(Err())
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        On Error GoTo ErrorHandler
        ' The format is set to qgTALMEVIK whichever option is checked.
        gobjGlobalData.BACSFormat = qgBACSFormatEnum.qgTALMEVIK
        If optTALMEVIKGlobalBACSFile.Checked Then
            Me.CreateTALMEVIKGlobalBACSFile = True
        Else
            Me.CreateTALMEVIKGlobalBACSFile = False
        End If
        ' Hides rather than closes, so the caller can read CreateTALMEVIKGlobalBACSFile
        ' afterwards.
        Me.Hide()

        Exit Sub
ErrorHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = mstr_MODULE_NAME & ".cmdOK_Click"
            End If
        End With
        Call DisplayErrorMessage(Err())
    End Sub

    Private Sub frmBACSFileFormat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Seeds the shared path so later code starts from the company's saved default.
        gobjGlobalData.FilePath = gobjGlobalData.CurrentCompany.BACSDefaultPath
        txtLocation.Text = gobjGlobalData.CurrentCompany.BACSDefaultPath
        optTALMEVIKGlobalBACSFile.Checked = True

    End Sub
End Class
