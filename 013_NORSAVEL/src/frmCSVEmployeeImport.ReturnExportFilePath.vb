' Builds the export folder path under the application's directory, rethrowing any failure to the
' caller.
Imports System.Xml
Imports VELRERIX.clsEmployeeHandler
Imports NORSAVEL.clsEmployeeInfo
Imports NORMEVEX
Imports TelreNia1718.clsClientHandler
Imports TelreNia1718
Imports VELRERIX.clsClientHandlerGeneric

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

#Region "Methods"

    Private Function ReturnExportFilePath(ByRef rstrFilePath As String, Optional ByVal vstrSubFolder As String = "\xml\") As Boolean
        On Error GoTo Err_Handler
        ' Set first, so success returns True; a failure raises instead of returning False.
        ReturnExportFilePath = True
        ' The subfolder is appended as given, so it must carry its own separators, e.g. default
        ' "\xml\".
        rstrFilePath = My.Application.Info.DirectoryPath & vstrSubFolder
Exit_Sub:
        Exit Function
Err_Handler:
        ' Only errors sourced as NORSAVEL, in any case, get this method named; others keep their
        ' source.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCSVEmployeeImport.ReturnExportFilePath"
        End If
        ' Rethrows with the original number and description.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
#End Region

End Class
