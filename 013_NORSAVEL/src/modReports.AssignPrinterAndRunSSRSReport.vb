Option Strict Off
Option Explicit On

Imports VELRERIX
Imports TelreNia1718

Partial Module modReports
    
    '------------------ Print Stuff-------------
    ' gobjReportValues is a class which handles variables throughout the pdf and rdlc reports
    '--------------------------------------------
    
    '--------R9578---------- Encrypt Email of payslip and p60's

    '--------R9578----------

    Public Function AssignPrinter(ByVal vlngReportId As Long, ByRef rprintDoc As Printing.PrintDocument) As Boolean
        ' This module assigns the printer for a report. If there is a setting for the report in the database,
        ' it uses that otherwise it looks for the administrator specfified crystal printer
        Dim blnPrinterFound As Boolean
        Dim strPrinter As String
        Dim intDuplex As Integer
        Dim intPaper As Integer
        Dim intBin As Integer
        Dim vblnReturn As Boolean = True
        Dim lclsPrinters As VELRERIX.clsReports
        Dim liPaperSize As Integer
        Dim strPrinterName As String = ""

        ' Any failure below, including a printer name the spooler rejects, jumps to ErrorTrap and
        ' is raised to the caller instead of being handled here.
        On Error GoTo ErrorTrap

        ' Fault 2885
        lclsPrinters = New VELRERIX.clsReports

        ' Fault 3955
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            ' Shown only when a TALMEVIK DEV MSG folder exists beside the executable. Every such
            ' MsgBox in this module works the same way and blocks until it is dismissed.
            MsgBox("instance of report collection")
        End If
        ' When the Windows default printer is configured or reports run automated, the user's
        ' Printer table settings are never consulted. Only the Crystal configuration can change
        ' the printer, and every report gets the same settings.
        If gobjGlobalData.CurrentConfiguration.WinDefPrinter = True Or gobjGlobalData.AutomatedReports = True Then ' Fault 7218
            ' Fault 7600 Use the Windows default printer
            ' so don't look for anything other than crystal specific printers
            ' Same for all reports
            ' if there is a crystal printer set up in the database, use it
            If gobjGlobalData.CrystalPrinter Is Nothing = False Then
                If gobjGlobalData.CrystalPrinter.Length > 0 Then
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From crystal printer obj. set WIn deafault printer ")
                    End If
                    rprintDoc.PrinterSettings.PrinterName = gobjGlobalData.CrystalPrinter

                    ' PaperSize is stored in the CrystalConfig table
                    ' The paper size is stored as an integer which in VB6 was
                    ' 9= A4 etc. When converting to VB.NET  PaperSize enumeration
                    ' could not be amended (found in the PaperKind enumeration.
                    ' A property  Report.PaperSizes.Item(i).RawKind holds these values.
                    ' The papersize for Crystal has to be set to an enumeration of
                    ' PaperKind using the RawKind values. If the papersize stored
                    ' in the Crystal config table is matched with RawKind then  both
                    ' items refer to the same paper size thus ensuring the correct papersize is used.
                    ' In some instances user/s reported that the paper size was being defaulted
                    ' to Letter size and this change has rectified the problem. When testing it
                    ' was found that RawKind value of the paper sizes stored in these settings
                    ' are the same for both A4 and Letter settings.gobjGlobalData.PaperSize
                    ' remains as was (i.e integer) and is also stored as an integer on the database
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From crystal printer obj. set paper size ")
                    End If
                    ' There is no Exit For, so if several sizes share the stored RawKind, the last
                    ' one wins. If none matches, the printer's own default size stays in place.
                    For liPaperSize = 0 To rprintDoc.PrinterSettings.PaperSizes.Count - 1
                        ' Can't compare long value to System.Drawing.Printing.PaperKind enumeration - In VB6 it worked OK???
                        If gobjGlobalData.PaperSize = rprintDoc.PrinterSettings.PaperSizes.Item(liPaperSize).RawKind Then
                            rprintDoc.PrinterSettings.DefaultPageSettings.PaperSize = rprintDoc.PrinterSettings.PaperSizes.Item(liPaperSize)
                        End If
                    Next
                    ' Retrieve the paper bin from the CrystalConfig table and set it up
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From crystal printer obj. set paper bin ")
                    End If
                    For liPaperSize = 0 To rprintDoc.PrinterSettings.PaperSources.Count - 1
                        If gobjGlobalData.PaperBin = rprintDoc.PrinterSettings.PaperSources.Item(liPaperSize).RawKind Then
                            rprintDoc.PrinterSettings.DefaultPageSettings.PaperSource = rprintDoc.PrinterSettings.PaperSources.Item(liPaperSize)
                        End If
                    Next
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From crystal printer obj. set duplex ")
                    End If
                    ' The stored integer is converted implicitly to the Duplex enumeration.
                    rprintDoc.PrinterSettings.Duplex = gobjGlobalData.Duplex
                End If
            Else
                ' No error is raised here so that the informative messages
                ' of the calling code remain visible on print completion
            End If
        Else
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("report ID" & gObjReportValues.ReportId)
            End If
            ' Look in the Printer table
            ' Is there a record for this report?
            If gobjVELRERIX.TorteTecSelectEntityBylng("Report", "ReportNumber", gObjReportValues.ReportId, lclsPrinters) = True Then
                ' now look for this user's printer
                ReturnSavedPrinterValues(gobjGlobalData.CurrentUser.PKUser, lclsPrinters.Item(1).PKReport, strPrinterName, intDuplex, intBin, intPaper)
            End If
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("reports" & strPrinterName)
            End If
            ' If a printer is specified in the database
            ' Check to see that the there is a printer defined in the printers
            ' collection by this name
            If strPrinterName.Length > 0 And strPrinterName <> "null" Then ' Fault 9430
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("From Table. Find Printer")
                End If
                For Each strPrinter In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    ' Printer names are compared without regard to case, but the saved name is
                    ' only replaced if no installed printer matches.
                    If UCase(strPrinter) = UCase(strPrinterName) Then
                        blnPrinterFound = True
                        Exit For
                    End If
                Next
                If blnPrinterFound = False Then
                    ' The pinter specfied in the database is not available
                    ' Setting printer to default
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From Table. set Printer")
                    End If
                    ' A new PrintDocument starts on the Windows default printer, so this falls
                    ' back to that printer when the saved one is not installed.
                    strPrinterName = rprintDoc.PrinterSettings.PrinterName
                End If
                ' Checking if the default printer is being changed to something different
                If strPrinterName <> rprintDoc.PrinterSettings.PrinterName Then
                    ' Not handled in this module
                    If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                        MsgBox("From Table. set Default Printer")
                    End If
                End If
                ' The printer name must be set before the paper sizes and sources below are read,
                ' because those collections are queried from the printer named here. Reordering
                ' would match against the previous printer's list.
                rprintDoc.PrinterSettings.PrinterName = strPrinterName
                ' Set up the paper size
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("From Table. set paper sizes ")
                End If
                For liPaperSize = 0 To rprintDoc.PrinterSettings.PaperSizes.Count - 1
                    ' Can't compare long value to System.Drawing.Printing.PaperKind enumeration - In VB6 it worked OK???
                    If intPaper = rprintDoc.PrinterSettings.PaperSizes.Item(liPaperSize).RawKind Then
                        rprintDoc.PrinterSettings.DefaultPageSettings.PaperSize = rprintDoc.PrinterSettings.PaperSizes.Item(liPaperSize)
                        rprintDoc.PrinterSettings.DefaultPageSettings.PaperSize = rprintDoc.PrinterSettings.PaperSizes.Item(liPaperSize)
                        ' Only this branch also sets the document's own DefaultPageSettings; the
                        ' Crystal branches change only the PrinterSettings copy.
                        rprintDoc.DefaultPageSettings.PaperSize = rprintDoc.PrinterSettings.PaperSizes.Item(liPaperSize)
                    End If
                Next

                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("From Table. set paper bin " & intBin)
                End If
                ' A bin of -1 means none was stored, and the printer's current paper source is
                ' kept. A stored value that matches no RawKind also leaves it unchanged.
                If intBin > -1 Then
                    For liPaperSize = 0 To rprintDoc.PrinterSettings.PaperSources.Count - 1
                        ' Can't compare long value to System.Drawing.Printing.PaperKind enumeration - In VB6 it worked OK???
                        If intBin = rprintDoc.PrinterSettings.PaperSources.Item(liPaperSize).RawKind Then
                            ' Set the Paperbin for this user
                            rprintDoc.PrinterSettings.DefaultPageSettings.PaperSource = rprintDoc.PrinterSettings.PaperSources.Item(liPaperSize)
                        End If
                    Next
                End If
                ' Duplex might not be set in the printer table for that user/printer
                ' Does not necessaily mean that a printer setting does not exist
                If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                    MsgBox("From Table. set duplex ")
                End If
                ' A duplex of -1 means none was stored. Any other integer is converted implicitly
                ' to the Duplex enumeration, which Option Strict Off allows.
                If intDuplex > -1 Then
                    rprintDoc.PrinterSettings.Duplex = intDuplex
                End If
            Else
                ' No printer setting was found for this user in the Printer table,
                ' so use the Crystal configuration settings if present.
                ' No error is raised here as it would override informative messages
                ' set by the callers.
                If gobjGlobalData.CrystalPrinter Is Nothing = False Then
                    If gobjGlobalData.CrystalPrinter.Length > 0 Then
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From crystal printer obj. set WIn deafault printer ")
                        End If
                        ' This path is reached when the user has no usable Printer table setting.
                        ' The Crystal printer, size, bin and duplex are applied just as in the
                        ' Windows default branch.
                        rprintDoc.PrinterSettings.PrinterName = gobjGlobalData.CrystalPrinter
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From crystal printer obj. set paper size ")
                        End If
                        For liPaperSize = 0 To rprintDoc.PrinterSettings.PaperSizes.Count - 1
                            ' Can't compare long value to System.Drawing.Printing.PaperKind enumeration - In VB6 it worked OK???
                            If gobjGlobalData.PaperSize = rprintDoc.PrinterSettings.PaperSizes.Item(liPaperSize).RawKind Then
                                rprintDoc.PrinterSettings.DefaultPageSettings.PaperSize = rprintDoc.PrinterSettings.PaperSizes.Item(liPaperSize)
                            End If
                        Next
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From crystal printer obj. set paper bin ")
                        End If
                        For liPaperSize = 0 To rprintDoc.PrinterSettings.PaperSources.Count - 1
                            If gobjGlobalData.PaperBin = rprintDoc.PrinterSettings.PaperSources.Item(liPaperSize).RawKind Then
                                rprintDoc.PrinterSettings.DefaultPageSettings.PaperSource = rprintDoc.PrinterSettings.PaperSources.Item(liPaperSize)
                            End If
                        Next
                        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                            MsgBox("From crystal printer obj. set duplex ")
                        End If
                        rprintDoc.PrinterSettings.Duplex = gobjGlobalData.Duplex
                    End If
                Else
                    ' Check whether the Windows default printer is in place
                    If rprintDoc.PrinterSettings.PrinterName.Length > 0 Then
                    Else
                        DisplayWarningMessage("You have no default printer set up.")
                        vblnReturn = False
                    End If
                    ' Fault 7488
                    ' If a crystal printer is not found the message is set up in the calling module
                End If
            End If
        End If
        '-req2061
        If rprintDoc.PrinterSettings.PrinterName = "eDocPrinter PDF Pro" Then
            gObjReportValues.eDocPrinterPDFPro = True
        Else
            gObjReportValues.eDocPrinterPDFPro = False
        End If
        '-req2061
        Return vblnReturn
ErrorTrap:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.AssignPrinter"
            End If
            ' The error is re-raised with its original number and description. Source is renamed
            ' only when it was this assembly, so errors from other components keep their own
            ' source.
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function

    ' R2061 - SSRS Reports Variables
    Public Function SetSSRSParams(ByRef objreport As Microsoft.Reporting.WinForms.LocalReport, ByVal vlngReportId As Long) As Boolean
        ' A VB array bound is the upper index, so (5) holds six parameters, (0) one, (8) nine,
        ' (12) thirteen and (4) five. Every slot of the array passed to SetParameters is filled.
        Dim SSRSParams(5) As Microsoft.Reporting.WinForms.ReportParameter
        Dim SSRSParams1(0) As Microsoft.Reporting.WinForms.ReportParameter
        Dim SSRSParams72(8) As Microsoft.Reporting.WinForms.ReportParameter
        Dim SSRSParams102(12) As Microsoft.Reporting.WinForms.ReportParameter
        Dim SSRSParams163(4) As Microsoft.Reporting.WinForms.ReportParameter
        On Error GoTo ErrorTrap
        ' R2061 - Get the report name as the report id from the Report table
        Select Case gObjReportValues.ReportId
            Case 172 ' "R_0020"  ' P60
                ' This gives "20" & "18", that is TaxYear "2018".
                SSRSParams(0) = New Microsoft.Reporting.WinForms.ReportParameter("TaxYear", "20" & "1718".Substring(2, 2), False)
                ' Each name must match a parameter declared in the report definition, or
                ' LocalReport.SetParameters raises an error. The third argument False hides the
                ' parameter from the viewer's prompt area.
                SSRSParams(1) = New Microsoft.Reporting.WinForms.ReportParameter("ClientCodeSet", CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet), False)
                SSRSParams(2) = New Microsoft.Reporting.WinForms.ReportParameter("GlobalReport", CStr(gObjReportValues.GlobalReport), False)
                '---REq2061- EDI Credentials
                SSRSParams(3) = New Microsoft.Reporting.WinForms.ReportParameter("PdfPayslipFilePath", gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath, False)
                'R9709- change path in pdf pay run render
                SSRSParams(4) = New Microsoft.Reporting.WinForms.ReportParameter("AppPath", My.Application.Info.DirectoryPath & "\PDF", False)
                '---REq2061- EDI Credentials
                '----r9578-
                SSRSParams(5) = New Microsoft.Reporting.WinForms.ReportParameter("Encrypt", CStr(gobjGlobalData.CurrentCompany.Encryptemail), False)
                '----r9578-
                objreport.SetParameters(SSRSParams) 'REq2061
            Case 31 ' R_0061 P14/P60
                SSRSParams1(0) = New Microsoft.Reporting.WinForms.ReportParameter("Duplicate", CStr(gobjGlobalData.DuplicateP14P60), False)
                objreport.SetParameters(SSRSParams1)
            Case 163 ' R_0154 "P60EoYReport"
                SSRSParams163(0) = New Microsoft.Reporting.WinForms.ReportParameter("TaxYear", "20" & "1718".Substring(2, 2), False)
                SSRSParams163(1) = New Microsoft.Reporting.WinForms.ReportParameter("ClientCodeSet", CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet), False)
                SSRSParams163(2) = New Microsoft.Reporting.WinForms.ReportParameter("GlobalReport", CStr(gObjReportValues.GlobalReport), False)
                SSRSParams163(3) = New Microsoft.Reporting.WinForms.ReportParameter("PdfPayslipFilePath", gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath, False)
                SSRSParams163(4) = New Microsoft.Reporting.WinForms.ReportParameter("AppPath", My.Application.Info.DirectoryPath & "\PDF\", False)
                objreport.SetParameters(SSRSParams163)
            Case 175 ' R_0005 "VariableNonStandardPayslip"
                ' CStr turns a Boolean into "True" or "False", which the report has to parse back.
                SSRSParams72(0) = New Microsoft.Reporting.WinForms.ReportParameter("blnClientCodeSet", CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet), False)
                SSRSParams72(1) = New Microsoft.Reporting.WinForms.ReportParameter("blnGlobalReport", CStr(gObjReportValues.GlobalReport), False)
                SSRSParams72(2) = New Microsoft.Reporting.WinForms.ReportParameter("blnShowERNI", CStr(gobjGlobalData.CurrentCompany.ShowERNI), False)
                SSRSParams72(3) = New Microsoft.Reporting.WinForms.ReportParameter("blnPrintSalutation", CStr(gobjGlobalData.CurrentCompany.PrintSalutation), False)
                SSRSParams72(4) = New Microsoft.Reporting.WinForms.ReportParameter("blnSuppressTitles", CStr(gobjGlobalData.CurrentCompany.SuppressTitles), False)
                SSRSParams72(5) = New Microsoft.Reporting.WinForms.ReportParameter("strpayslipMessage", gObjReportValues.PayslipMessage, False)
                SSRSParams72(6) = New Microsoft.Reporting.WinForms.ReportParameter("blnForenamesOnPayslip", CStr(gobjGlobalData.CurrentCompany.ForenamesOnPayslip), False)
                SSRSParams72(7) = New Microsoft.Reporting.WinForms.ReportParameter("blnWindowedOHPZ1", CStr(gobjGlobalData.CurrentCompany.WindowedOHPZ1), False)
                SSRSParams72(8) = New Microsoft.Reporting.WinForms.ReportParameter("blnShowPayMethod", CStr(gobjGlobalData.CurrentCompany.ShowPayMethod), False)
                objreport.SetParameters(SSRSParams72)
            ' This uses the same nine parameters as report 175, reusing the same array.
            Case 176 ' R_0006 "FixedNonStandardPayslip"
                SSRSParams72(0) = New Microsoft.Reporting.WinForms.ReportParameter("blnClientCodeSet", CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet), False)
                SSRSParams72(1) = New Microsoft.Reporting.WinForms.ReportParameter("blnGlobalReport", CStr(gObjReportValues.GlobalReport), False)
                SSRSParams72(2) = New Microsoft.Reporting.WinForms.ReportParameter("blnShowERNI", CStr(gobjGlobalData.CurrentCompany.ShowERNI), False)
                SSRSParams72(3) = New Microsoft.Reporting.WinForms.ReportParameter("blnPrintSalutation", CStr(gobjGlobalData.CurrentCompany.PrintSalutation), False)
                SSRSParams72(4) = New Microsoft.Reporting.WinForms.ReportParameter("blnSuppressTitles", CStr(gobjGlobalData.CurrentCompany.SuppressTitles), False)
                SSRSParams72(5) = New Microsoft.Reporting.WinForms.ReportParameter("strpayslipMessage", gObjReportValues.PayslipMessage, False)
                SSRSParams72(6) = New Microsoft.Reporting.WinForms.ReportParameter("blnForenamesOnPayslip", CStr(gobjGlobalData.CurrentCompany.ForenamesOnPayslip), False)
                SSRSParams72(7) = New Microsoft.Reporting.WinForms.ReportParameter("blnWindowedOHPZ1", CStr(gobjGlobalData.CurrentCompany.WindowedOHPZ1), False)
                SSRSParams72(8) = New Microsoft.Reporting.WinForms.ReportParameter("blnShowPayMethod", CStr(gobjGlobalData.CurrentCompany.ShowPayMethod), False)
                objreport.SetParameters(SSRSParams72)
            ' This takes the nine payslip parameters above plus four more display switches.
            Case 177 ' R_20005 "VariableStandardPayslip"
                SSRSParams102(0) = New Microsoft.Reporting.WinForms.ReportParameter("blnClientCodeSet", CStr(gobjGlobalData.CurrentConfiguration.ClientCodeSet), False)
                SSRSParams102(1) = New Microsoft.Reporting.WinForms.ReportParameter("blnGlobalReport", CStr(gObjReportValues.GlobalReport), False)
                SSRSParams102(2) = New Microsoft.Reporting.WinForms.ReportParameter("blnShowERNI", CStr(gobjGlobalData.CurrentCompany.ShowERNI), False)
                SSRSParams102(3) = New Microsoft.Reporting.WinForms.ReportParameter("blnPrintSalutation", CStr(gobjGlobalData.CurrentCompany.PrintSalutation), False)
                SSRSParams102(4) = New Microsoft.Reporting.WinForms.ReportParameter("blnSuppressTitles", CStr(gobjGlobalData.CurrentCompany.SuppressTitles), False)
                SSRSParams102(5) = New Microsoft.Reporting.WinForms.ReportParameter("strpayslipMessage", gObjReportValues.PayslipMessage, False)
                SSRSParams102(6) = New Microsoft.Reporting.WinForms.ReportParameter("blnForenamesOnPayslip", CStr(gobjGlobalData.CurrentCompany.ForenamesOnPayslip), False)
                SSRSParams102(7) = New Microsoft.Reporting.WinForms.ReportParameter("blnWindowedOHPZ1", CStr(gobjGlobalData.CurrentCompany.WindowedOHPZ1), False)
                SSRSParams102(8) = New Microsoft.Reporting.WinForms.ReportParameter("blnShowPayMethod", CStr(gobjGlobalData.CurrentCompany.ShowPayMethod), False)
                SSRSParams102(9) = New Microsoft.Reporting.WinForms.ReportParameter("blnShowEmployersPension", CStr(gobjGlobalData.CurrentCompany.ShowEmployersPension), False)
                SSRSParams102(10) = New Microsoft.Reporting.WinForms.ReportParameter("blnShowHolidayPay", CStr(gobjGlobalData.CurrentCompany.ShowHolidayPay), False)
                SSRSParams102(11) = New Microsoft.Reporting.WinForms.ReportParameter("blnShowHolidayCredits", CStr(gobjGlobalData.CurrentCompany.ShowHolidayCredits), False)
                SSRSParams102(12) = New Microsoft.Reporting.WinForms.ReportParameter("blnPrintSecurityPayslipBoxes", CStr(gobjGlobalData.CurrentCompany.PrintSecurityPayslipBoxes), False)
                objreport.SetParameters(SSRSParams102)
        End Select
        SetSSRSParams = True
        Exit Function
ErrorTrap:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.SetSSRSParams"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function

    Public Function RunSSRSReport(ByVal vstrReportTitle As String, ByVal vstrReportName As String, ByVal vstrQueryName As String, ByVal vstrPageWidth As String, ByVal vstrPageHeight As String, ByVal vstrPageTop As String, ByVal vstrPageLeft As String, ByVal vlngReportId As Long) As Boolean
        Dim lfrmViewer As New frmSSRSViewer
        Dim lobjReport As New ReportSSRSPrinting
        On Error GoTo ErrorTrap
        Dim prtDefault As Printing.PrintDocument
        ' The direct print path passes the page dimensions and report id straight to
        ' PrintSSRSReport and does not call AssignPrinter here.
        If gObjReportValues.PrintPreview = False Then
            lobjReport.PrintSSRSReport(vstrReportName, vstrQueryName, mdsSSRSReport, vstrPageWidth, vstrPageHeight, vstrPageTop, vstrPageLeft, vlngReportId)
        Else
            prtDefault = New Printing.PrintDocument
            ' The returned Boolean is ignored. An error from AssignPrinter jumps to ErrorTrap and
            ' is re-raised.
            AssignPrinter(vlngReportId, prtDefault)
            ' Set the paper size and Bin to be used when running reports within the application
            lfrmViewer.ReportTitle = vstrReportTitle
            lfrmViewer.ReportName = vstrReportName
            ' Fault 7508
            lfrmViewer.QueryName = vstrQueryName
            ' mdsSSRSReport must already be filled, because both branches hand it on as the report
            ' data.
            lfrmViewer.dsDatset = mdsSSRSReport
            lfrmViewer.PageHeight = vstrPageHeight
            lfrmViewer.PageWidth = vstrPageWidth
            lfrmViewer.PageTop = vstrPageTop
            lfrmViewer.PageLeft = vstrPageLeft
            ' Show is modeless and returns at once, so the code below runs while the preview is
            ' still open.
            lfrmViewer.Show()
        End If
        ' The shared connection is closed on both the print and preview paths once the report has
        ' been handed off.
        mcnnSQLQGold.Close()
        Return True
ErrorTrap:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.RunSSRSReport"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With
    End Function

End Module
