' Collects the path of a comma separated import file and passes it, together with a
' development-only check box value, to modRTI.CreateNILFPS to build nil FPS files. Loading the
' form runs Initialise, which sets the icon and calls PopulateForm to decide whether the VSIPS box
' is shown. The Open button shows a file dialog whose FileOk handler copies the chosen path into
' the text box. The Build button checks that path before handing it on. Initialise, PopulateForm
' and the Close handler catch errors and report them through modGeneric instead of rethrowing.
Option Strict On
Option Explicit On

Imports System.Windows.Forms



Public Class frmNILFPS

#Region "Module Constants"

    Private Const mstr_MODULE_NAME As String = "frmNILFPS"

#End Region

#Region " Form Variables "

    ''' <summary>
    ''' Set False on entry to Initialise and PopulateForm and True when each reaches its end.
    ''' </summary>
    Private mblnPopulated As Boolean

#End Region

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property
    Private Function Initialise() As Boolean

        Try

            Populated = False

            'Display Standard TALMEVIK Icon on form
            modMain.DisplayFormIcon(Me)

            PopulateForm()
            Me.Populated = True

        Catch ex As System.Exception

            With Err
                ' When the error source is the application's name, compared case-insensitively, it
                ' is replaced with module and method, e.g. "frmNILFPS.Initialise", so the
                ' displayed message shows where the failure happened.
                If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
                modGeneric.DisplayErrorMessage(Err)
            End With

        Finally

            ' Because this runs in Finally, Initialise returns True even after a caught error, and
            ' the Load handler ignores the result anyway.
            Initialise = True

        End Try

    End Function

    Private Sub PopulateForm()

        Dim strFILTER As String = ""

        Try
            Me.Populated = False

            ' The VSIPS option depends only on this folder existing on the local C drive.
            ' Elsewhere the box is hidden and also unticked, so the value passed to CreateNILFPS
            ' is False.
            If IO.Directory.Exists("C:\TALMEVIK Developer") = True Then
                'VSIP - Only in the Development environment
                chkVSIPS.Visible = True
                chkVSIPS.Checked = True
            Else
                chkVSIPS.Visible = False
                chkVSIPS.Checked = False
            End If

            Me.Populated = True

        Catch ex As System.Exception

            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
                modGeneric.DisplayErrorMessage(Err)
            End With

        End Try

    End Sub
    Private Sub cmdBuildXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuildXML.Click

        Dim strImportFilePath As String = ""

        strImportFilePath = Me.txtImportFile.Text.Trim

        ' The path was trimmed above, so a path of only spaces counts as empty and is rejected
        ' here.
        If strImportFilePath = "" Then
            modGeneric.DisplayWarningMessage("An import file has not been specified.")
            Exit Sub
        End If

        ' The file's existence is checked before the builder is called, so a typed path that does
        ' not exist stops here with a warning.
        If IO.File.Exists(strImportFilePath) = False Then
            modGeneric.DisplayWarningMessage("The import file " & strImportFilePath & " does not exist.")
            Exit Sub
        End If

        ' Nothing here catches errors from the builder, and no result is read back.
        modRTI.CreateNILFPS(strImportFilePath, Me.chkVSIPS.Checked)

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod.Name
                modGeneric.DisplayErrorMessage(Err)
            End With
        Finally
        End Try
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click

        Dim strFileName As String = ""

        ' The dialog starts in a datafiles folder beside the running executable.
        strFileName = My.Application.Info.DirectoryPath & "\datafiles\"

        With Me.OpenFileDialog1
            .Title = "Please select an import file"
            .InitialDirectory = strFileName
            .DefaultExt = ".fpsnilreturn"
            .Filter = "FPS Nil Return files (*.fpsnilreturn)|*.fpsnilreturn"
            ' The dialog result is not read. The path reaches the text box only through the FileOk
            ' handler, so Cancel leaves any earlier path unchanged.
            .ShowDialog()
        End With

    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

        ' The text box can also be typed into directly. Either way, the Build handler validates
        ' the path.
        Me.txtImportFile.Text = Me.OpenFileDialog1.FileName.ToString

    End Sub

    Private Sub frmNILFPS_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Runs once per form instance, when the form is first loaded.
        Initialise()

    End Sub

    Private Sub cmdImportFileDetails_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportFileDetails.Click

        Dim strDetails As String = ""
        ' This text is only shown to the user. The form does not parse or check the file's
        ' contents.
        strDetails = "The import file will be a comma separated file with a file extension of .fpsnilreturn" & vbNewLine & _
                     "e.g. Test.fpsnilreturn" & vbNewLine & vbNewLine & _
                     "The file will contain 6 columns which are called TAXDISTRICT,TAXREF,SUBMISSIONDATE,PAYFREQ,PAYPERIOD,PAYROLLID" & vbNewLine & _
                     "Below is an example of a valid import file :-" & vbNewLine & vbNewLine & _
                     "TAXDISTRICT, TAXREF, SUBMISSIONDATE, PAYFREQ, PAYPERIOD, PAYROLLID" & vbNewLine & _
                     "012,ZY98765,07/08/2013,M,2,ABCDEFGH" & vbNewLine & _
                     ",,,,,IJKLMNOP" & vbNewLine & _
                     "345,AB54321,06/08/2013,W,12,IJKLMNOP" & vbNewLine & _
                     ",,,,,1ABCDEFG" & vbNewLine & _
                     ",,,,,7ABCDEFG" & vbNewLine & _
                     ",,,,,ABCD3EFG" & vbNewLine & vbNewLine & _
                     "Note 1: The first line (TAXDISTRICT, TAXREF, SUBMISSIONDATE, PAYFREQ, PAYPERIOD, PAYROLLID) is the title line and describes the column contents." & vbNewLine & _
                     "The second line (012,ZY98765,07/08/2013,M,2,ABCDEFGH) is the first data header line. A nil FPS will be created for this line and all subsequent detail data lines related to it." & vbNewLine & _
                     "All subsequent lines that start like the third line :- ,,,,,IJKLMNOP are detailed data lines and relate to the data header line above it." & vbNewLine & _
                     "The fourth line (345,AB54321,06/08/2013,W,12,IJKLMNOP) is the start of the second FPS to be created and the remaining lines are detail lines relating to it." & vbNewLine & vbNewLine & _
                     "Note 2: Two FPS XML files will be generated from this import file. The first FPS will contain 2 employees, the second FPS will contain 4 employees." & vbNewLine & vbNewLine & _
                     "Note 3: Valid values for Pay frequency (Column 4 PAYFREQ) are M (Monthly), W (Weekly), 2 (2 Weekly), 4 (4 Weekly), Q (Quarterly), H (Half Yearly), A (Annual)." & vbNewLine & vbNewLine & _
                     "Note 4: All lines must contain 5 commas to separate each of the six column values. A value for the sixth column (PAYROLLID) must always be supplied."

        Call modGeneric.DisplayInformationMessage(strDetails)

    End Sub

End Class
