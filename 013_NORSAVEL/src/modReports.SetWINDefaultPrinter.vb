Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms



Partial Module modReports

    Public Function SetWINDefaultPrinter(ByVal vstrPrinterName As String, ByVal vblnResetOriginalPrinter As Boolean) As Boolean

        'This Function sets the default printer in Microsoft Windows.
        'The calling function must supply the Printer Name and a True
        'or False value for the second parameter indicating whether to
        'reset the default printer back to the original printer.

        'Establish an error handler.
        On Error GoTo PROC_ERR

        'Declare variables
        Dim objPrintDoc As New System.Drawing.Printing.PrintDocument
        Dim blnFound As Boolean
        Dim blnGood As Boolean = True
        Dim strPrinter As String
        Dim strOldPrinter As String
        Dim objNetwork As Object

        blnFound = False

        For Each strPrinter In _
            System.Drawing.Printing.PrinterSettings.InstalledPrinters
            If vstrPrinterName = strPrinter Then
                blnFound = True
            End If
        Next

        ' A name not in the installed list changes nothing and returns False.
        If blnFound Then

            If vblnResetOriginalPrinter = False Then

                ' A new PrintDocument starts on the current Windows default, so this records the
                ' printer to restore later.
                gobjGlobalData.OriginalDefaultPrinter = objPrintDoc.PrinterSettings.PrinterName
                strOldPrinter = objPrintDoc.PrinterSettings.PrinterName

            Else

                strOldPrinter = objPrintDoc.PrinterSettings.PrinterName

                ' Skip the switch when no original was recorded or it is already the default; the
                ' function then returns False.
                If gobjGlobalData.OriginalDefaultPrinter = objPrintDoc.PrinterSettings.PrinterName Or gobjGlobalData.OriginalDefaultPrinter = "" Then

                    blnGood = False

                End If

            End If

            'Set the default printer in Windows to the printer name
            'passed into this function.
            If blnGood Then
                objNetwork = CreateObject("WScript.Network")
                objNetwork.SetDefaultPrinter(vstrPrinterName)
                objPrintDoc.PrinterSettings.PrinterName = vstrPrinterName

                ' Windows may accept a name the driver cannot use, so check it and restore the
                ' previous default if it is invalid.
                If objPrintDoc.PrinterSettings.IsValid Then
                    SetWINDefaultPrinter = True
                Else
                    objNetwork.SetDefaultPrinter(strOldPrinter)
                    SetWINDefaultPrinter = False
                End If
            End If
        End If

PROC_EXIT:

        objNetwork = Nothing
        objPrintDoc = Nothing
        Exit Function

PROC_ERR:

        With Err

            ' Keep error sources from other components; only errors raised here get this routine's
            ' name.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.SetWINDefaultPrinter"

            .Raise(Err.Number, Source:=.Source, Description:=Err.Description)

        End With

    End Function


End Module
