' Shows the contents of one text file in a text box. The caller sets Filename first, which also
' sets the caption. Load then calls ReadFile, which fills a string through its ByRef argument, and
' Load puts that string into txtViewFile. The Print button opens the same file on disk in Notepad.
' Errors in the event handlers are shown, then the application is tidied up and ended, while
' ReadFile re-raises its errors to Load.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class frmViewfile
	Inherits System.Windows.Forms.Form
	
	'---------------------------------------------------------------------------------------
	' Module    : frmViewfile
	' Date      : 4/2/2003
	' Purpose   : Allows the user to view a text file.
	'---------------------------------------------------------------------------------------
	'
	Const mstr_MODULE_NAME As String = "frmViewFile"

	'----------------------------------------------------------------------------------------------------------------------
	' MODULE WIDE DECLARATIONS
	'----------------------------------------------------------------------------------------------------------------------
	'
	Dim mobjFileSystem As Scripting.FileSystemObject
	Dim mobjTextStream As Scripting.TextStream
	Dim mobjFile As Scripting.File


    Private mstrFilename As String
	Public Property Filename() As String
		Get
			Filename = mstrFilename
		End Get
		Set(ByVal Value As String)
			' Must be set before the form loads, because ReadFile opens whatever path is held
			' here.
			mstrFilename = Value
			Me.Text = "Viewing " & mstrFilename
		End Set
	End Property
	
	'----------------------------------------------------------------------------------------------------------------------
	' EVENT PROCEDURES
	'----------------------------------------------------------------------------------------------------------------------
	'
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		On Error GoTo PROC_ERR
		Me.Close()

		Exit Sub
PROC_ERR:

		With Err
			' The source is only renamed when the error came from this application, so errors
			' raised by other components keep their own source.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "frmViewFile.cmdClose_Click"
			End If
			DisplayErrorMessage(Err)


			' End stops the whole application, not just this form.
			TidyUp()
			End
		End With

	End Sub
	
	'----------------------------------------------------------------------------------------------------------------------
	'
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click


        ' The path is wrapped in quotes so paths with spaces reach Notepad as one argument;
        ' Notepad reads the file from disk, not the text box contents.
        Shell("notepad """ & mstrFilename & """", vbNormalFocus)
    End Sub
	
	'-------------------------------------------------------------------------------------------------
	' Purpose:   Sets the focus to the text box.
	'
	' Revision:  1.0 6 Feb 1998
	'-------------------------------------------------------------------------------------------------
	'
	Private Sub frmViewfile_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		On Error GoTo PROC_ERR
		
		txtViewFile.Focus()
		
		Exit Sub
PROC_ERR: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "frmViewFile.Form_Activate"
			End If
			DisplayErrorMessage(Err)


            TidyUp()
			End
		End With
	End Sub
	
	
	
	Private Sub frmViewfile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo PROC_ERR
		
		Dim strTextFromFile As String
		
		strTextFromFile = ""
		
		' If reading fails, ReadFile re-raises the error, and execution jumps to PROC_ERR below.
		Call ReadFile(strTextFromFile)
		
		txtViewFile.Text = strTextFromFile
		
		Exit Sub
PROC_ERR: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "frmViewFile.Form_Load"
			End If
			DisplayErrorMessage(Err)


            TidyUp()
			End
		End With
	End Sub
	
	'----------------------------------------------------------------------------------------------------------------------
	' Private support procedures
	'----------------------------------------------------------------------------------------------------------------------
	'
	Private Sub ReadFile(ByRef rstrTextFromFile As Object)
		On Error GoTo PROC_ERR
		
		mobjFileSystem = New Scripting.FileSystemObject
		
		' TristateFalse opens the file as ASCII text rather than Unicode.
		mobjTextStream = mobjFileSystem.OpenTextFile(mstrFilename, Scripting.IOMode.ForReading,  , Scripting.Tristate.TristateFalse)
		
		rstrTextFromFile = ""
		
		With mobjTextStream
			Do While Not .AtEndOfStream
				' Every line, including the last, gets vbNewLine, so a file holding "a" and "b" on
				' two lines becomes "a", CRLF, "b", CRLF in the text box.
				rstrTextFromFile = rstrTextFromFile & .ReadLine() & vbNewLine
			Loop 
			.Close()
		End With 
		
		mobjTextStream = Nothing
		mobjFileSystem = Nothing
		
		Exit Sub
PROC_ERR: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "frmViewFile.ReadFile"
			End If
			' The error is raised again with its original number, so Load's handler reports it.
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub
End Class
