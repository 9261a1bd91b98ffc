' Produces an invoice as a report and then prints it, previews it, exports it or emails it,
' depending on the action requested. It then marks the invoice as sent. GenerateInvoiceReport
' first loads the invoice, its company and the company's invoice contacts through the data
' classes. Any lookup failure is added to the caller's message list and clears a success flag.
' When every lookup succeeds, it fills a clsReportValues, hands it and the global data to the
' report runner, and runs the report. For email, it then sends the exported PDF to each contact.
' The success flag gates the final status update, so a failure at any stage leaves the invoice
' status unchanged.
#Region " Imports "

Imports EvlaLio
Imports DORVAVO.Datasets.Standard
Imports DORVAVO.Datasets.Reports

#End Region

Partial Module modReports

#Region " Private Functions "

    Private Function GetDefaultPayFrequencyPrimaryKey() As Object

    End Function

#End Region

#Region " GenerateInvoiceReport "
    ''' <summary>
    ''' Returns True when every step succeeds and False otherwise, with the reasons appended to
    ''' rlsMessage. The list must be non-null because failures call Add on it. If an exception is
    ''' thrown, it is shown through gobjMessage and the function ends without a Return, so the
    ''' caller receives Nothing rather than a Boolean.
    ''' </summary>
    Public Function GenerateInvoiceReport(ByVal vlngPKInvoice As Integer, ByVal venmReportAction As GalneRen.Reports.Enums.ReportAction, ByVal rlsMessage As Generic.List(Of GalneRen.Generic.clsMessage)) As Object

        Dim mobjReportFunctions As New EvlaLio.modMain
        Dim mblnProcessOK As Boolean = True
        Dim mdstInvoice As dstInvoice.tblInvoiceDataTable
        Dim mdrInvoice As dstInvoice.tblInvoiceRow
        Dim mdstPerson As dstPerson.tblPersonDataTable
        Dim mdrPerson As dstPerson.tblPersonRow
        Dim mdstCompany As dstCompany.tblCompanyDataTable
        Dim mdrCompany As dstCompany.tblCompanyRow
        Dim mobjEmail As NORMEVEX.Email.clsEmail

        ' mlsMessageNonBLL gathers messages from the data-layer calls. After each failure they are
        ' converted into rlsMessage and the list is cleared, so a later failure does not report
        ' the earlier messages a second time.
        Dim mlsMessageNonBLL As Generic.List(Of BRASAVEL.clsBLLMessage)
        Dim mlsMessageBLL As BRASAVEL.clsBLLMessage

        Dim mobjInvoice As BRASAVEL.clsInvoice

        Dim mobjCompany As BRASAVEL.clsCompany
        Dim mobjPerson As BRASAVEL.clsPerson

        Dim mobjGlobalData As clsGlobalData = gobjGlobalData

        Dim mobjReportValues As clsReportValues
        Dim objSavedReportValues As clsReportValues
        ' mstrPath stays empty unless the action is Export or Email, and the email step attaches
        ' whatever path it holds.
        Dim mstrPath As String = String.Empty

        mobjReportValues = New clsReportValues
        mlsMessageNonBLL = New Generic.List(Of BRASAVEL.clsBLLMessage)
        mlsMessageBLL = New BRASAVEL.clsBLLMessage

        mobjInvoice = New BRASAVEL.clsInvoice
        mdstInvoice = New dstInvoice.tblInvoiceDataTable
        mobjCompany = New BRASAVEL.clsCompany
        mdstCompany = New dstCompany.tblCompanyDataTable

        mobjPerson = New BRASAVEL.clsPerson
        mdstPerson = New dstPerson.tblPersonDataTable

        mobjEmail = New NORMEVEX.Email.clsEmail

        Dim mstrBodyPDF As String = ""
        Dim mstrInvoiceRef As String = ""

        Try

            ' The lookups are nested because each one needs a key from the row before it: the
            ' company is read only once the invoice row exists, and the contacts only once the
            ' company row exists. Only the first row of each table is used.
            If mobjInvoice.GetInvoiceRow(vlngPKInvoice, mdstInvoice) Then
                mdrInvoice = mdstInvoice.Rows(0)

                If mobjCompany.GetCompanyRow(mdrInvoice.lngFKCompany, mdstCompany) Then
                    mdrCompany = mdstCompany.Rows(0)

                    ' Missing invoice contacts are an error for every action, not only Email, so
                    ' even printing stops when the company has no invoice contact.
                    If Not mobjPerson.GetPersonForCompanyByContactType(GalneRen.Generic.Enums.ContactType.Invoice, mdrInvoice.lngFKCompany, mdstPerson) Then
                        mblnProcessOK = False
                        rlsMessage.Add(New GalneRen.Generic.clsMessage("Invoice Contact Missing",
                                                       mdrCompany.strCompanyName, "No invoice contact has been assigned to company",
                                                       GalneRen.Generic.Enums.MessageType.Error))
                    End If
                Else
                    mblnProcessOK = False

                    rlsMessage.Add(
                        New GalneRen.Generic.clsMessage("Could not locate company for selected invoice (" & mdrInvoice.lngFKCompany & ")",
                        GalneRen.Generic.Enums.MessageType.Error))

                End If
            Else
                mblnProcessOK = False
                rlsMessage.Add(New GalneRen.Generic.clsMessage("Could not locate selected invoice (" & vlngPKInvoice & ")", GalneRen.Generic.Enums.MessageType.Error))

            End If

            ' mdrInvoice and mdrCompany are assigned only on the paths that leave the flag True,
            ' so this test keeps the code below from reading unset rows.
            If mblnProcessOK Then


                ' The reference joins prefix, number and suffix with no separators. For example,
                ' prefix "INV", number "0042" and an empty suffix give "INV0042". This reference
                ' names the exported file and appears in the email subject.
                mstrInvoiceRef = mdrInvoice.strInvoicePrefix & mdrInvoice.strInvoiceNumber & mdrInvoice.strInvoiceSuffix
                With mobjReportFunctions

                    ' Print and PrintPreview differ only in the preview flag, while Export and
                    ' Email both switch to PDF output at a built path. Any other action sets
                    ' neither flag and leaves the clsReportValues defaults in place.
                    If venmReportAction = GalneRen.Reports.Enums.ReportAction.Print Then
                        mobjReportValues.PrintPreview = False
                    ElseIf venmReportAction = GalneRen.Reports.Enums.ReportAction.PrintPreview Then
                        mobjReportValues.PrintPreview = True
                    ElseIf venmReportAction = GalneRen.Reports.Enums.ReportAction.Export Or
                        venmReportAction = GalneRen.Reports.Enums.ReportAction.Email Then

                        mobjReportValues.ExportPDF = True
                        GalneRen.Generic.clsIO.BuildInvoiceReportPath(mstrPath, mdrCompany.strCompanyName, mstrInvoiceRef,
                                                                        mdrCompany.strAccountingReference, rlsMessage)
                        mobjReportValues.ExportPDFPath = mstrPath


                    End If

                    mobjReportValues.GlobalReport = False
                    ' The report identifier, the invoice key and the automated and SSRS flags are
                    ' set for every action, so the runner picks the same report whatever the
                    ' output route.
                    mobjReportValues.ReportId = 217
                    mobjReportValues.PKInvoice = vlngPKInvoice

                    mobjReportValues.AutomatedReports = True

                    mobjReportValues.SSRS = True

                    .ReportValues = mobjReportValues

                    ' The report runs on the application-wide gobjGlobalData, so it uses the same user,
                    ' company, printer, paper and tax year context.
                    mobjGlobalData.Bureau = gobjGlobalData.Bureau
                    mobjGlobalData.Specialist = gobjGlobalData.Specialist
                    mobjGlobalData.CurrentEmployee = gobjGlobalData.CurrentEmployee
                    mobjGlobalData.CurrentCompany = gobjGlobalData.CurrentCompany
                    mobjGlobalData.CurrentConfiguration = gobjGlobalData.CurrentConfiguration
                    mobjGlobalData.CurrentUserCompany = gobjGlobalData.CurrentUserCompany
                    mobjGlobalData.CurrentUser = gobjGlobalData.CurrentUser
                    mobjGlobalData.CurrentVariant = gobjGlobalData.CurrentVariant
                    mobjGlobalData.DuplicateP14P60 = gobjGlobalData.DuplicateP14P60

                    mobjGlobalData.AutomatedReports = gobjGlobalData.AutomatedReports
                    mobjGlobalData.CrystalPrinter = gobjGlobalData.CrystalPrinter
                    mobjGlobalData.PaperSize = gobjGlobalData.PaperSize
                    mobjGlobalData.PaperBin = gobjGlobalData.PaperBin
                    mobjGlobalData.Duplex = gobjGlobalData.Duplex
                    mobjGlobalData.Defaultprinter = gobjGlobalData.Defaultprinter

                    mobjGlobalData.TaxYear = gobjGlobalData.TaxYear

                    .GlobalData = mobjGlobalData

                    ' The export has to finish before the email loop, because each email attaches
                    ' the file at mstrPath.
                    ' RunReport makes mobjReportValues the program's gObjReportValues; the caller's are put back after.
                    objSavedReportValues = gObjReportValues
                    .RunReport()
                    gObjReportValues = objSavedReportValues

                    ' Email sends the same subject, HTML body and attachment to each contact row
                    ' loaded during the lookups.
                    If venmReportAction = GalneRen.Reports.Enums.ReportAction.Email Then

                        ' The HTML body is built once here and reused unchanged for every
                        ' recipient in the loop.
                        mstrBodyPDF = "<span style=""font-family:Arial, Helvetica, sans-serif"">Please find attached an invoice in respect of payroll services.<br/><br/>Kind regards<br/>Alex Morgan<br/><i><b>Accounts<br/>(Direct Line 0100 000 0000)</b></i></span>"
                        mstrBodyPDF = mstrBodyPDF & "<br/> <br/><head> <style type=""text/css""> .footerFormatting { font-size: xx-small; color: Black; } .table { width: 913px; } </style> </head> <br/> <table width=""1184"" border=""0"" cellpadding=""0"" cellspacing=""0""> <tr> <td width=""40""><a href=""http://www.linkedin.com/company/brightline-software"" target=""_blank""> <img src=""http://www.brightline.example/signatures/Brightline-LinkedIn.png"" width=""35"" height=""35"" border=""0"" style=""margin-bottom: 4px;""/><br /> </a> <a href=""http://twitter.com/brightlinesoftware/"" target=""_blank""> <img src=""http://www.brightline.example/signatures/Brightline-Twitter.png"" alt="""" width=""35"" height=""35"" border=""0"" style=""margin-bottom: 4px;"" /> </a> <a href=""http://www.facebook.com/pages/Brightline-Software/100000000000000"" target=""_blank""><br /> <img src=""http://www.brightline.example/signatures/Brightline-Facebook.png"" width=""35"" height=""35"" border=""0"" style=""margin-bottom: 4px;""/></a> <a href=""http://www.linkedin.com/company/brightline-software"" target=""_blank""><br /> </a> </td> <td width=""44"" style=""padding-left: 18px; padding-right: 8px;""> <img src=""http://www.brightline.example/signatures/line.png"" width=""4"" height=""125"" /> </td> <td width=""1100""> <img src=""http://www.brightline.example/signatures/software/Brightline-Stat1.png"" alt=""Brightline Software"" width=""143"" height=""70"" /> &nbsp;&nbsp;&nbsp; <img src=""http://www.brightline.example/signatures/software/Brightline-Stat2.png"" alt=""Brightline Software"" width=""104"" height=""70"" /> &nbsp;&nbsp;&nbsp; <img src=""http://www.brightline.example/signatures/software/Brightline-Stat3.png"" alt=""Brightline Software"" width=""119"" height=""70"" /> &nbsp;&nbsp; <img src=""http://www.brightline.example/signatures/Brightline-Stat4.png"" alt=""Brightline Software"" width=""144"" height=""70"" /> &nbsp;&nbsp; <br /> &nbsp;&nbsp; <br /> <img src=""http://www.brightline.example/signatures/software/Brightline-Stat5.png"" alt=""Brightline Software"" width=""319"" height=""20"" /> </td> </tr> <tr> <td height=""87"" colspan=""3""><span class=""footerFormatting"">Brightline Software is a trading style of Brightline Holdings Ltd. <strong>Registered in England and Wales</strong> No. 0000000. <strong>Registered Office </strong>Unit 1, Example Park, Exampletown EX1 1AA. </span> <br class=""footerFormatting""/> <br class=""footerFormatting""/> <span class=""footerFormatting"">The information contained in this e-mail message, and any attachment thereto, is confidential and may not be disclosed without our express permission. If you are not the intended recipient or an employee or agent responsible for delivering this message to the intended recipient, you are hereby notified that you have received this message in error and that any review, dissemination, distribution or copying of this message, or any attachment thereto, in whole or in part, is strictly prohibited. If you have received this message in error, please immediately notify us by telephone, fax or e-mail and delete the message and all of its attachments. Every effort is made to keep our network free from viruses.You should, however, check this e-mail message, as well as any attachment thereto, for viruses. We take no responsibility and have no liability for any computer virus which may be transferred via this e-mail message.</span> </td> </tr> </table>"

                        ' A failed send does not stop the loop. The flag drops to False, that
                        ' contact's messages are moved into rlsMessage, and the remaining contacts
                        ' are still tried. With three contacts where only the second fails, the
                        ' first and third receive the invoice, the function returns False, and the
                        ' status stays unchanged.
                        For Each mdrPerson In mdstPerson.Rows
                            If Not mobjEmail.SendEmail(mdrCompany.lngPKCompany, "Payroll Services Invoice - " & mstrInvoiceRef, mstrBodyPDF, mdrPerson.strWorkEmailAddress,
                                                                mlsMessageNonBLL, mstrPath) Then
                                mblnProcessOK = False
                                mlsMessageBLL.ConvertBLLMessageToSharedMessage(rlsMessage, mlsMessageNonBLL)
                                mlsMessageNonBLL.Clear()
                            End If
                        Next

                    End If

                End With

                ' The status update requires every earlier step to have kept the flag True,
                ' including every email send.
                If mblnProcessOK Then
                    ' Print preview never marks the invoice as sent, while Print, Export and Email
                    ' do. The current user key and the current time are recorded with the change.
                    If Not venmReportAction = GalneRen.Reports.Enums.ReportAction.PrintPreview Then
                        If Not mobjInvoice.SetInvoiceStatusToSent(vlngPKInvoice, CInt(gobjGlobalData.CurrentUser.PKUser), Date.Now, mlsMessageNonBLL) Then
                            mblnProcessOK = False
                            mlsMessageBLL.ConvertBLLMessageToSharedMessage(rlsMessage, mlsMessageNonBLL)
                            mlsMessageNonBLL.Clear()
                        End If
                    End If
                End If
            End If


            ' Reaching here returns the flag, which is False if any lookup, send or status update
            ' failed.
            Return mblnProcessOK

        Catch Exc As Exception
            gobjMessage.DisplayExceptionError(Exc)
        End Try

    End Function
#End Region

End Module
