' Builds ADO input parameters by copying the properties of invoice, invoice detail, remittance,
' general ledger, location and previous employment objects onto an ADODB.Command, plus one helper
' that appends a single key value. Each helper appends its parameters in a fixed order, so a
' caller prepares the command text and then calls one or more of these before executing it. The
' order of appends must line up with the placeholders that the text expects. Each helper returns
' True after appending everything or raises an error, so none returns False. String properties
' that are Nothing are set to an empty string on the caller's object before binding, so the
' helpers change the objects they are given.
Option Strict Off
Option Explicit On

Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends twelve invoice parameters after whatever the command already holds, so calling it
    ''' twice on one command adds a second set rather than replacing the first. Only the command's
    ''' Parameters collection is changed; the command reference itself is never reassigned.
    ''' </summary>
    Private Function AppendInvoiceQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjInvoice As clsInvoice) As Boolean

        ' Any failure while reading a property or appending jumps to ErrHandler, and parameters
        ' appended before the failure stay on the command.
        On Error GoTo ErrHandler

        With rcmdTorteTec
            ' Size 0 is passed for the fixed-width types adInteger, adDate, adBoolean and
            ' adDouble, where ADO takes the length from the type; only adVarChar parameters below
            ' carry a real size. The names end in a colon, but with ADO's default positional
            ' binding it is the order of appends that decides which placeholder each value fills.
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, 0, vobjInvoice.FKCompany))
            .Parameters.Append(.CreateParameter("lngFKCustomer:", adInteger, adParamInput, 0, vobjInvoice.FKCustomer))
            .Parameters.Append(.CreateParameter("lngInvoiceNumber:", adInteger, adParamInput, 0, vobjInvoice.InvoiceNumber))
            .Parameters.Append(.CreateParameter("dtmInvoiceDate:", adDate, adParamInput, 0, vobjInvoice.InvoiceDate))
            .Parameters.Append(.CreateParameter("blnInvoiceAmended:", adBoolean, adParamInput, 0, vobjInvoice.InvoiceAmended))
            .Parameters.Append(.CreateParameter("lngDraftType:", adInteger, adParamInput, 0, vobjInvoice.DraftType))
            .Parameters.Append(.CreateParameter("dblTotalNet:", adDouble, adParamInput, 0, vobjInvoice.TotalNet))
            ' The VAT and TotalGross properties feed parameters named dblTotalVAT and
            ' dblInvoiceTotal, so a search by parameter name alone will not find the source
            ' property.
            .Parameters.Append(.CreateParameter("dblTotalVAT:", adDouble, adParamInput, 0, vobjInvoice.VAT))
            .Parameters.Append(.CreateParameter("dblInvoiceTotal:", adDouble, adParamInput, 0, vobjInvoice.TotalGross))
            .Parameters.Append(.CreateParameter("lngPayPeriod:", adInteger, adParamInput, 0, vobjInvoice.PayPeriod))
            .Parameters.Append(.CreateParameter("dtmDateCreated:", adDate, adParamInput, 0, vobjInvoice.DateCreated))
            .Parameters.Append(.CreateParameter("lngPayPeriodEnd:", adInteger, adParamInput, 0, vobjInvoice.PayPeriodEnd))
        End With

        ' This line is reached only when every append succeeded, because the error path re-raises
        ' instead of returning.
        AppendInvoiceQueryParams = True

        Exit Function
ErrHandler:
        With Err()
            ' When the error's source equals the application title, it is replaced with this
            ' method's name, while a source already set by ADO or another routine is kept. Both
            ' sides are upper-cased, so the comparison ignores case.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendInvoiceQueryParams"
            End If
            ' The raise keeps the original number and description and changes the source at most.
            ' Because the handler is already active, the error passes to the caller rather than
            ' looping back into ErrHandler.
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function
    ''' <summary>
    ''' Appends eight detail-line parameters, starting with the owning invoice key and ending with
    ''' the pay period; the same positional and error rules as the invoice helper apply.
    ''' </summary>
    Private Function AppendInvoiceDetailQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                    ByVal vobjInvoiceDetail As clsInvoiceDetail _
                                                   ) As Boolean

        On Error GoTo ErrHandler

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKInvoice:", adInteger, adParamInput, 0, vobjInvoiceDetail.FKInvoice))
            ' The object is a reference passed by value, so a Nothing description is written back
            ' as an empty string on the caller's own object. The parameter then carries an empty
            ' string, and the object keeps that value after the call.
            If vobjInvoiceDetail.Description Is Nothing Then vobjInvoiceDetail.Description = ""
            ' Size 255 is the declared maximum length of this varchar parameter. Other string
            ' parameters in this file declare 50, 40, 20, 10, 8, 32, 15, 250 or 1.
            .Parameters.Append(.CreateParameter("strDescription:", adVarChar, adParamInput, 255, vobjInvoiceDetail.Description))
            .Parameters.Append(.CreateParameter("dblAmount:", adDouble, adParamInput, 0, vobjInvoiceDetail.Amount))
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, 0, vobjInvoiceDetail.FKEmployee))
            .Parameters.Append(.CreateParameter("lngFKAdditionDeduction:", adInteger, adParamInput, 0, vobjInvoiceDetail.FKAdditionDeduction))
            .Parameters.Append(.CreateParameter("lngFKBillingRate:", adInteger, adParamInput, 0, vobjInvoiceDetail.FKBillingRate))
            .Parameters.Append(.CreateParameter("lngFKPayAdditionDeduction:", adInteger, adParamInput, 0, vobjInvoiceDetail.FKPayAdditionDeduction))
            .Parameters.Append(.CreateParameter("lngPayPeriod:", adInteger, adParamInput, 0, vobjInvoiceDetail.PayPeriod))
        End With

        AppendInvoiceDetailQueryParams = True

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendInvoiceDetailQueryParams"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends twenty-nine remittance parameters. Keys, section, pay period and sort order come
    ''' first, then the period description, then the amounts, with the user key and later amount
    ''' columns at the end. The command text must list its placeholders in exactly this sequence.
    ''' </summary>
    Private Function AppendIRRemittanceExcludeCTQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjIRRemittanceExcludeCT As clsIRRemittanceExcludeCT) As Boolean

        On Error GoTo ErrHandler

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", adInteger, adParamInput, 0, vobjIRRemittanceExcludeCT.FKLUPayFrequency))
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, 0, vobjIRRemittanceExcludeCT.FKCompany))
            .Parameters.Append(.CreateParameter("lngFKLUTaxYear:", adInteger, adParamInput, 0, vobjIRRemittanceExcludeCT.FKLUTaxYear))
            .Parameters.Append(.CreateParameter("lngSection:", adInteger, adParamInput, 0, vobjIRRemittanceExcludeCT.Section))
            .Parameters.Append(.CreateParameter("lngPayPeriod:", adInteger, adParamInput, 0, vobjIRRemittanceExcludeCT.PayPeriod))
            .Parameters.Append(.CreateParameter("lngSortOrder:", adInteger, adParamInput, 0, vobjIRRemittanceExcludeCT.SortOrder))
            ' The same Nothing-to-empty substitution as the detail description applies here, with
            ' a declared length of 50.
            If vobjIRRemittanceExcludeCT.PayPeriodDesc Is Nothing Then vobjIRRemittanceExcludeCT.PayPeriodDesc = ""
            .Parameters.Append(.CreateParameter("strPayPeriodDesc:", adVarChar, adParamInput, 50, vobjIRRemittanceExcludeCT.PayPeriodDesc))
            .Parameters.Append(.CreateParameter("dblIncomeTax:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.IncomeTax))
            .Parameters.Append(.CreateParameter("dblSLoan:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.SLoan))
            .Parameters.Append(.CreateParameter("dblTaxCredits:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.TaxCredits))
            .Parameters.Append(.CreateParameter("dblNetNic:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.NetNic))
            .Parameters.Append(.CreateParameter("dblSicknessPaymentRec:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.SicknessPaymentRec))
            .Parameters.Append(.CreateParameter("dblMaternityPaymentRec:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.MaternityPaymentRec))
            .Parameters.Append(.CreateParameter("dblMaternityPaymentNIComp:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.MaternityPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblPaternityPaymentRec:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.PaternityPaymentRec))
            .Parameters.Append(.CreateParameter("dblPaternityPaymentNIComp:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.PaternityPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblAdoptionPaymentRec:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.AdoptionPaymentRec))
            .Parameters.Append(.CreateParameter("dblAdoptionPaymentNIComp:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.AdoptionPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblSubContractorTax:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.SubContractorTax))
            ' The integer user key sits between double amounts, so its placeholder must be at this
            ' position too. Moving this line would shift every later amount into the wrong
            ' placeholder.
            .Parameters.Append(.CreateParameter("lngFKUser:", adInteger, adParamInput, 0, vobjIRRemittanceExcludeCT.FKUser))
            ' The split paternity and shared parental amounts after the user key are separate
            ' columns from the combined paternity figures above. Each has its own placeholder and
            ' is not derived from the others here.
            .Parameters.Append(.CreateParameter("dblOrdPatPaymentRec:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.OrdPatPaymentRec))
            .Parameters.Append(.CreateParameter("dblAddPatPaymentRec:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.AddPatPaymentRec))
            .Parameters.Append(.CreateParameter("dblOrdPatPaymentNIComp:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.OrdPatPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblAddPatPaymentNIComp:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.AddPatPaymentNIComp))
            .Parameters.Append(.CreateParameter("dblSSPRec2:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.SSPRec2))
            .Parameters.Append(.CreateParameter("dblNI2:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.NI2))
            .Parameters.Append(.CreateParameter("dblSSPPaid2:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.SSPPaid2))
            .Parameters.Append(.CreateParameter("dblSharedPLNIComp:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.SharedPLNIComp))
            .Parameters.Append(.CreateParameter("dblSharedPLRec:", adDouble, adParamInput, 0, vobjIRRemittanceExcludeCT.SharedPLRec))
        End With

        AppendIRRemittanceExcludeCTQueryParams = True

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendIRRemittanceExcludeCTQueryParams"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends four general ledger parameters, and normalises both string properties from Nothing
    ''' to empty before they are bound.
    ''' </summary>
    Private Function AppendGeneralLedgerQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                    ByVal vobjGeneralLedger As clsGeneralLedger _
                                                   ) As Boolean

        On Error GoTo ErrHandler

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, 0, vobjGeneralLedger.FKCompany))
            If vobjGeneralLedger.GLCode Is Nothing Then vobjGeneralLedger.GLCode = ""
            ' The GL code is bound with size 20, the same size used for a location's GL code later
            ' in this file.
            .Parameters.Append(.CreateParameter("strGLCode:", adVarChar, adParamInput, 20, vobjGeneralLedger.GLCode))
            .Parameters.Append(.CreateParameter("blnModifiable:", adBoolean, adParamInput, 0, vobjGeneralLedger.Modifiable))
            If vobjGeneralLedger.GLDescription Is Nothing Then vobjGeneralLedger.GLDescription = ""
            .Parameters.Append(.CreateParameter("strGLDescription:", adVarChar, adParamInput, 40, vobjGeneralLedger.GLDescription))
        End With

        AppendGeneralLedgerQueryParams = True

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendGeneralLedgerQueryParams"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends a single key parameter. The caller decides, according to its command text, whether
    ''' this comes alone or after a set of field parameters from another helper.
    ''' </summary>
    Private Function AppendGenericQueryParamPK(ByRef rcmdTorteTec As ADODB.Command, _
                                               ByVal vlngPKGeneric As Integer _
                                              ) As Boolean

        On Error GoTo ErrHandler

        With rcmdTorteTec
            ' A VB.NET Integer is a 32-bit signed value, which matches adInteger, so any key is
            ' passed without narrowing. For example, 1024 binds as 1024.
            .Parameters.Append(.CreateParameter("lngPKGeneric:", adInteger, adParamInput, 0, vlngPKGeneric))
        End With

        AppendGenericQueryParamPK = True

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendGenericQueryParamPK"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends five location parameters, and binds the three string properties with sizes 40, 10
    ''' and 20 after replacing Nothing with an empty string.
    ''' </summary>
    Private Function AppendLocationQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                               ByVal vobjLocation As clsLocation _
                                              ) As Boolean

        On Error GoTo ErrHandler

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKCompany:", adInteger, adParamInput, 0, vobjLocation.FKCompany))
            .Parameters.Append(.CreateParameter("blnModifiable:", adBoolean, adParamInput, 0, vobjLocation.Modifiable))
            ' Each Nothing check comes directly before the append it feeds, so the value read for
            ' the parameter is already the normalised one.
            If vobjLocation.LocationName Is Nothing Then vobjLocation.LocationName = ""
            .Parameters.Append(.CreateParameter("strLocationName:", adVarChar, adParamInput, 40, vobjLocation.LocationName))
            If vobjLocation.ShortCode Is Nothing Then vobjLocation.ShortCode = ""
            .Parameters.Append(.CreateParameter("strShortCode:", adVarChar, adParamInput, 10, vobjLocation.ShortCode))
            If vobjLocation.LocationGLCode Is Nothing Then vobjLocation.LocationGLCode = ""
            .Parameters.Append(.CreateParameter("strLocationGlCode:", adVarChar, adParamInput, 20, vobjLocation.LocationGLCode))
        End With

        AppendLocationQueryParams = True

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendLocationQueryParams"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Appends seventeen previous-employment parameters, mixing keys, a leaving date, tax flags,
    ''' P45 and P11 amounts and five normalised strings.
    ''' </summary>
    Private Function AppendPreviousEmploymentQueryParams(ByRef rcmdTorteTec As ADODB.Command, _
                                                         ByVal vobjPreviousEmployment As clsPreviousEmployment _
                                                        ) As Boolean

        On Error GoTo ErrHandler

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, 0, vobjPreviousEmployment.FKEmployee))
            .Parameters.Append(.CreateParameter("lngFKTaxDistrict:", adInteger, adParamInput, 0, vobjPreviousEmployment.FKTaxDistrict))
            .Parameters.Append(.CreateParameter("dtmDateLeft:", adDate, adParamInput, 0, vobjPreviousEmployment.DateLeft))
            ' The tax code is bound with a declared length of 8, and the correlation ID below is
            ' bound with 32.
            If vobjPreviousEmployment.TaxCode Is Nothing Then vobjPreviousEmployment.TaxCode = ""
            .Parameters.Append(.CreateParameter("strTaxCode:", adVarChar, adParamInput, 8, vobjPreviousEmployment.TaxCode))
            .Parameters.Append(.CreateParameter("blnCumulativeTaxBasis:", adBoolean, adParamInput, 0, vobjPreviousEmployment.CumulativeTaxBasis))
            .Parameters.Append(.CreateParameter("blnStudentLoan:", adBoolean, adParamInput, 0, vobjPreviousEmployment.StudentLoan))
            If vobjPreviousEmployment.P453CorrelationID Is Nothing Then vobjPreviousEmployment.P453CorrelationID = ""
            .Parameters.Append(.CreateParameter("strP453CorrelationID:", adVarChar, adParamInput, 32, vobjPreviousEmployment.P453CorrelationID))
            If vobjPreviousEmployment.P453Status Is Nothing Then vobjPreviousEmployment.P453Status = ""
            ' The status parameter declares a length of 1, so it holds at most one character. An
            ' empty string from the Nothing check is passed as a zero-length value, not as a
            ' space.
            .Parameters.Append(.CreateParameter("strP453Status:", adVarChar, adParamInput, 1, vobjPreviousEmployment.P453Status))
            .Parameters.Append(.CreateParameter("blnPrinted:", adBoolean, adParamInput, 0, vobjPreviousEmployment.Printed))
            If vobjPreviousEmployment.TaxRef Is Nothing Then vobjPreviousEmployment.TaxRef = ""
            .Parameters.Append(.CreateParameter("strTaxRef:", adVarChar, adParamInput, 15, vobjPreviousEmployment.TaxRef))
            If vobjPreviousEmployment.EOYP45Part3Error Is Nothing Then vobjPreviousEmployment.EOYP45Part3Error = ""
            ' The error text has the longest declared size after the detail description, 250
            ' characters.
            .Parameters.Append(.CreateParameter("strEOYP45Part3Error:", adVarChar, adParamInput, 250, vobjPreviousEmployment.EOYP45Part3Error))
            .Parameters.Append(.CreateParameter("lngLastPayPeriod:", adInteger, adParamInput, 0, vobjPreviousEmployment.LastPayPeriod))
            .Parameters.Append(.CreateParameter("blnWeekly:", adBoolean, adParamInput, 0, vobjPreviousEmployment.Weekly))
            .Parameters.Append(.CreateParameter("dblP11Tax:", adDouble, adParamInput, 0, vobjPreviousEmployment.P11Tax))
            .Parameters.Append(.CreateParameter("blnNoPayUntilApril:", adBoolean, adParamInput, 0, vobjPreviousEmployment.NoPayUntilApril))
            ' The two P45 amounts are the last values appended, so their placeholders must come
            ' last in the command text.
            .Parameters.Append(.CreateParameter("dblP45GP:", adDouble, adParamInput, 0, vobjPreviousEmployment.P45GP))
            .Parameters.Append(.CreateParameter("dblP45Tax:", adDouble, adParamInput, 0, vobjPreviousEmployment.P45Tax))
        End With

        ' As in the other helpers, True here means that every parameter above was appended, and
        ' any failure has already been raised to the caller.
        AppendPreviousEmploymentQueryParams = True

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendPreviousEmploymentQueryParams"
            End If
            Call .Raise(.Number, .Source, .Description)
        End With
    End Function

End Class
