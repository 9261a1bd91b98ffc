Partial Friend Class frmFBIP35
    Inherits System.Windows.Forms.Form

    Function ConvertXMLtoTXT(ByVal vstrXML As String) As Boolean
        'Quick n Dirty XML to txt file creation for in House Use for now.

        On Error GoTo SaveError

        Dim strString As String = ""
        Dim strXMLElement As String = ""
        Dim blnInSub As Boolean
        Dim strPayeRef As String = ""
        Dim ddblRes As Double

        Dim strBuffer As String
        Dim strText As String = "End of Year Return for company " & mstrCompany & vbNewLine

        'Remove the linebreaks, the way the intranet requests file they include a lots of whitespace
        'Replacing the lineabreaks means we don't add huge amount of blank lines in output
        vstrXML = Replace(vstrXML, vbNewLine, "")

        ' The loop ends only once vstrXML is empty, so each GetNextStr call must remove the text
        ' it returns, or this never exits.
        Do Until Len(vstrXML) = 0
            strXMLElement = GetNextStr(vstrXML, ">")
            BuildTxtString(strText, strXMLElement, blnInSub, strString)
        Loop

        RemoveIllegalFileNameCharacters(mstrCompany)
        strPayeRef = mstrCompany


        Dim objFile As IO.StreamWriter
        objFile = New IO.StreamWriter(My.Application.Info.DirectoryPath & "\XML\EOY " & strPayeRef & ".txt")
        objFile.WriteLine(strText)
        objFile.Close()

        strBuffer = "Notepad.exe " & My.Application.Info.DirectoryPath & "\XML\EOY " & strPayeRef & ".txt"
        ' Wait is False, so the function returns while Notepad is still open.
        ddblRes = Shell(strBuffer, AppWinStyle.MaximizedFocus, False, -1)

        Return True

SaveError:
        ' Only errors raised in this assembly get relabelled; others keep their own source.
        ' Re-raising means this function never returns False.
        If (Err.Source = My.Application.Info.AssemblyName) Then
            Err.Source = "frmFBI.ConvertXMLtoTXT"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function

    End Function

End Class
