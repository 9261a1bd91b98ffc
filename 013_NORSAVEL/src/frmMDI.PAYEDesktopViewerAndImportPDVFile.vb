' Lets the user pick a PAYE Desktop Viewer CSV export, then reads it once to decide which import
' routine should handle it. EmployeePAYEDesktopViewer shows a folder dialog that leaves the chosen
' location in gobjGlobalData, checks that a file is there and passes the full path to
' ImportPDVFile. ImportPDVFile calls TorteTecDeleteEntityBylng for ReportPayAnomaly on the current
' user, scans every line to detect the layout and record codes while counting matches, closes the
' file, and then calls exactly one importer with that count. Lock-type errors become warnings, and
' other errors go back to the caller's handler.
Imports Microsoft.Office.Interop
Imports System
Imports System.Math
Imports System.Timers
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.IO

Imports VELRERIX.modAutoDeclaration
Imports VELRERIX.clsRTI

Partial Class frmMDI
  Inherits System.Windows.Forms.Form

  Private Sub EmployeePAYEDesktopViewer()

    Dim lobjSelectFolder As frmSelectFolder
    Dim lstrMessage As String = ""
    Dim lstrFile As String = ""

    On Error GoTo Err_Handler

    lobjSelectFolder = New frmSelectFolder

    With lobjSelectFolder
      .txtFileName.Enabled = False
      .lblFileName.Enabled = False

      .Text = "Select Location of PAYE Desktop Viewer import file."
      .PDV = True
      .SetFileName = True

      .ShowDialog()

    End With

    ' The dialog is expected to fill FilePath and FileName; Dir returns "" when no normal file
    ' matches, so the import stops here with a warning.
    If Dir(gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName, FileAttribute.Normal) = "" Then
      lstrMessage = "import file has not been found at the selected location."
      DisplayWarningMessage(lstrMessage)
      Exit Sub
    End If

    lstrFile = gobjGlobalData.FilePath & "\" & gobjGlobalData.FileName

    Call ImportPDVFile(lstrFile)

    Exit Sub

Err_Handler:

    ' The source is replaced only when it is the project name, so errors raised deeper keep their
    ' own source.
    If UCase(Err.Source) = "NORSAVEL" Then
      Err.Source = "frmMDI.EmployeePAYEDesktopViewer"
    End If

    Call DisplayErrorMessage(Err)

  End Sub

  Private Function ImportPDVFile(vstrFilePath As String) As Boolean

    Dim lobjEmployeesForCompany As VELRERIX.clsEmployeesForCompanys
    Dim Dlb_Flag As Boolean

    lobjEmployeesForCompany = New VELRERIX.clsEmployeesForCompanys

    On Error GoTo Err_Handler

    Dlb_Flag = True

    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

    Dim lstrLine, lstrMessage As String
    Dim lblnError As Boolean
    Dim lobjFileReader As StreamReader = Nothing

    If Len(Dir(vstrFilePath)) = 0 Then
      System.Windows.Forms.Cursor.Current = Cursors.Arrow
      lstrMessage = "File does not exist."
      DisplayWarningMessage(lstrMessage)
      lblnError = True
    End If

    ' Both checks run independently, so a missing file that is also not a .csv shows two warnings
    ' before lblnError skips the import.
    If RightString(vstrFilePath, 3) <> "csv" Then
      System.Windows.Forms.Cursor.Current = Cursors.Arrow
      lstrMessage = "File is not a CSV file."
      DisplayWarningMessage(lstrMessage)
      lblnError = True
    End If

    If lblnError = True Then
      'NOT USED
    Else
      ' This runs before the file is opened, so it happens even if opening the file then fails.
      Dlb_Flag = gobjVELRERIX.TorteTecDeleteEntityBylng("ReportPayAnomaly", "FKUser", gobjGlobalData.CurrentUser.PKUser)

      lobjFileReader = File.OpenText(vstrFilePath)

      Dim lblnHeader, lblnSL1, lblnSL2, lblnNOT, lblnNVR, lblnP9, lblnP6 As Boolean
      Dim lintInserts As Integer

      Dim lblnSLPortal, lblnPortal As Boolean

      ' Lines before the header row are matched against quoted codes such as "P6" at an index
      ' above 0, so a code at the very start of a line is missed. After the header, codes are
      ' matched as comma-delimited fields.
      Do While lobjFileReader.EndOfStream = False

        lstrLine = lobjFileReader.ReadLine()

        If lstrLine.Length > 0 Then
          ' Within each branch the first matching code wins, so a line adds at most one to
          ' lintInserts. For example, three P9 lines and one SL1 line give 4.
          If lblnHeader Then
            If lstrLine.Contains(",P9,") Then
              lblnPortal = True
              lintInserts = lintInserts + 1
            ElseIf lstrLine.Contains(",P6B,") Then
              lblnPortal = True
              lintInserts = lintInserts + 1
            ElseIf lstrLine.Contains(",P6,") Then
              lblnPortal = True
              lintInserts = lintInserts + 1
            ElseIf lstrLine.Contains(",SL1,") Or lstrLine.Contains(",SL1 start,") Then
              lblnSLPortal = True
              lintInserts = lintInserts + 1
            ElseIf lstrLine.Contains(",SL2,") Or lstrLine.Contains(",SL2 stop,") Then
              lblnSLPortal = True
              lintInserts = lintInserts + 1
            End If
          Else
            ' The header line sets the flag but is not counted.
            If lstrLine.Contains("Event sequence number,Tax year,Employer name,Employer reference,Employee name") Then

              lblnHeader = True

            Else
              If lstrLine.IndexOf("""P6""") > 0 Then
                lblnP6 = True
                lintInserts = lintInserts + 1
              ElseIf lstrLine.IndexOf("""P6B""") > 0 Then
                lblnP6 = True
                lintInserts = lintInserts + 1
              ElseIf lstrLine.IndexOf("""P9""") > 0 Then
                lblnP9 = True
                lintInserts = lintInserts + 1
              ElseIf lstrLine.IndexOf("""SL1""") > 0 Then
                lblnSL1 = True
                lintInserts = lintInserts + 1
              ElseIf lstrLine.IndexOf("""SL2""") > 0 Then
                lblnSL2 = True
                lintInserts = lintInserts + 1
              ElseIf lstrLine.IndexOf("""NOT""") > 0 Then
                lblnNOT = True
                lintInserts = lintInserts + 1
              ElseIf lstrLine.IndexOf("""NVR""") > 0 Then
                lblnNVR = True
                lintInserts = lintInserts + 1
              End If
            End If
          End If
        End If
      Loop

      ' The reader is released before dispatch so the chosen importer can reopen the same path.
      lobjFileReader.Close()
      lobjFileReader.Dispose()
      lobjFileReader = Nothing

      ' The order sets the priority. A file with both SL1 and P9 portal lines goes to
      ' ImportPortalSLChanges, with a count that includes both kinds.
      If lblnSLPortal Then
        Call ImportPortalSLChanges(vstrFilePath, lintInserts)
      ElseIf lblnPortal Then
        Call ImportPortalTaxCodeChanges(vstrFilePath, lintInserts)
      ElseIf lblnNOT Or lblnNVR Then
        Call ImportNOTNVR(vstrFilePath, lintInserts)
      ElseIf lblnP6 Or lblnP9 Then
        Call ImportTaxCodeChanges(vstrFilePath, lintInserts)
      ElseIf lblnSL1 Or lblnSL2 Then
        ' lblnSL2 tells ImportSLChanges whether any SL2 line was seen.
        Call ImportSLChanges(vstrFilePath, lintInserts, lblnSL2)
      Else
        Call DisplayValidationMessage("File is in an invalid format." & vbNewLine & vbNewLine & "If the File is opened the format of the file is changed.")
      End If

    End If

    Exit Function

Err_Handler:

    ' The reader is disposed so an error during the scan does not leave the file open.
    If lobjFileReader IsNot Nothing Then
      lobjFileReader.Dispose()
      lobjFileReader = Nothing
    End If

    ' VB runtime errors 75 (path/file access) and 57 (device I/O) are both reported as a lock held
    ' by another user.
    If Err.Number = 75 Then
      Call DisplayWarningMessage("The file " & vstrFilePath & " is Locked by another user. Close the file and try again.")
      Exit Function
    ElseIf Err.Number = 57 Then
      Call DisplayWarningMessage("The file " & vstrFilePath & " is Locked by another user. Close the file and try again.")
      Exit Function
    End If

    With Err

      If UCase(.Source) = "NORSAVEL" Then
        .Source = "frmMDI.ImportFile"
      End If

      ' Re-raising hands the error to EmployeePAYEDesktopViewer, whose handler displays it.
      .Raise(Err.Number, .Source, Err.Description)

    End With

  End Function

End Class
