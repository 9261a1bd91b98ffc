' Collects a bulk EYU import file path from the user and hands it, with the chkVSIPS flag, to
' CreateBulkEYU. Loading the form runs Initialise, which sets the icon and calls PopulateForm to
' show and tick chkVSIPS only when the C:\TALMEVIK Developer directory exists. The path reaches
' txtImportFile either by typing or through cmdOpen's dialog, whose FileOk handler copies the
' chosen name, and cmdBuildXML checks it before the call. Caught errors whose Source is NORSAVEL
' get that Source replaced by the module constant and method name before being shown.
Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.io

Public Class frmBulkEYU

   Private Const mstr_MODULE_NAME As String = "frmNILFPS"

   ''' <summary>
   ''' Set False at the start and True at the end of Initialise and PopulateForm, so it stays False
   ''' if an exception skips the final assignment.
   ''' </summary>
   Private mblnPopulated As Boolean

   Public Property Populated() As Boolean
      Get
         Populated = mblnPopulated
      End Get
      Set(ByVal Value As Boolean)
         mblnPopulated = Value
      End Set
   End Property

   Private Function Initialise() As Boolean
      'Purpose : Populates the form.

      Try
         Populated = False

         DisplayFormIcon(Me)
         Call PopulateForm()

         Populated = True

      Catch ex As Exception
         With Err()
            ' Only a Source of NORSAVEL, compared case-insensitively, is replaced, so errors
            ' raised elsewhere keep their own Source.
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
         End With
      Finally
         ' Set in Finally, so Initialise returns True even after an error has been caught and
         ' shown.
         Initialise = True
      End Try
   End Function

   Private Sub PopulateForm()
      'Purpose : Populates the forms controls.

      '  "set the vsips box if the c:\talmevik developer directory exists"

      Try
         Populated = False
         Dim blnFound As Boolean = False

         blnFound = Directory.Exists("C:\TALMEVIK Developer")
         ' When the directory is absent the box is both hidden and unticked, so the value passed
         ' to CreateBulkEYU is then always False.
         If blnFound Then
            chkVSIPS.Visible = True
            chkVSIPS.Checked = True
         Else
            chkVSIPS.Visible = False
            chkVSIPS.Checked = False
         End If

         Populated = True

      Catch ex As Exception
         With Err()
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
         End With
      End Try
   End Sub

   Private Sub cmdBuildXML_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuildXML.Click

      Dim strImportFile As String = ""

      strImportFile = Me.txtImportFile.Text.Trim

      ' A path of only spaces trims to empty and is rejected here, e.g. "   " gives this warning
      ' rather than reaching the existence check.
      If strImportFile = "" Then
         DisplayWarningMessage("An import file has not been specified.")
         Exit Sub
      End If

      If Not File.Exists(strImportFile) Then
         DisplayWarningMessage("The import file " & strImportFile & " does not exist.")
         Exit Sub
      End If

      ' The checks above use the trimmed path, and CreateBulkEYU receives the same trimmed path.
      CreateBulkEYU(strImportFile, Me.chkVSIPS.Checked)

   End Sub

   Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
      Try
         Me.Close()

      Catch ex As Exception
         With Err()
            If UCase$(.Source) = "NORSAVEL" Then .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
         End With
      Finally

      End Try
   End Sub

   Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
      Dim strInitialDirectory As String = ""

      'pick any file in the selected directory
      strInitialDirectory = My.Application.Info.DirectoryPath & "\datafiles\"

      With OpenFileDialog1
         .Title = "Please select an import file"
         .InitialDirectory = strInitialDirectory
         .DefaultExt = ".bulkeyu"
         .Filter = "Bulk EYU files (*.bulkeyu)|*.bulkeyu"
         ' The dialog result is not read here; txtImportFile is only set by the FileOk handler, so
         ' cancelling leaves the text box unchanged.
         .ShowDialog()
      End With
   End Sub

   Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
      Me.txtImportFile.Text = OpenFileDialog1.FileName.ToString
   End Sub

   Private Sub frmBulkEYU_Load(sender As Object, e As EventArgs) Handles Me.Load
      Initialise()
   End Sub


   Private Sub cmdImportFileDetails_Click(sender As Object, e As EventArgs) Handles cmdImportFileDetails.Click
      Dim strMsg As String = ""

      strMsg = "The import file will be a comma separated file with a file extension of .bulkeyu" & vbNewLine & _
               "e.g. Test.bulkeyu" & vbNewLine & vbNewLine & _
               "The file will contain 11 columns which are:- Company Primary Key,NI Number,Tax District,Tax Ref,Company Name,Employee Primary key, Payroll ID, Employee name, Tax Code, Last Pay Week or Month, Taxbale Pay" & vbNewLine & _
               "Note 1 : All lines must contain 10 commas to separate each of the 11 column values." & vbNewLine & _
               "Note 2 : The file should be ordered in Company Primary key order."


      DisplayInformationMessage(strMsg)
   End Sub

End Class
