Option Explicit On
Option Strict On

Module modDeclarations
    Const mstr_MODULE_NAME As String = "modDeclarations"

    ' Public global variable for application
    Public gobjGlobalData As clsGlobalData

    Public gObjReportValues As clsReportValues

    ' Public global variable for business logic object
    Public gobjVELRERIX As VELRERIX.clsQTACBL

    ''' <summary>
    ''' This is the ANSI entry point, so path strings are converted to the system code page. A
    ''' return above 32 means success.
    ''' </summary>
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
End Module
