' Two private helpers of clsQTACBL turn an ADO recordset into a typed collection: one builds
' company-week items and the other builds contact items. Each walks the recordset from its first
' record to EOF, adds one item to a new collection per row, and copies each named column into the
' matching property. Database nulls are replaced with fixed defaults. The new collection is handed
' back through the ByRef rcol argument, and the Boolean result says whether the recordset was at
' BOF. Both move the caller's recordset cursor, because they work on the same object, and both
' share one error-handling scheme at PROC_ERR.
Option Strict Off
Option Explicit On

Imports QTAC1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Fills rcol with one clsCompanyWeek per row and returns True, or returns False when the
    ''' recordset is at BOF; the recordset must supply every column name read below.
    ''' </summary>
    Private Function CopyRstToCollForCompanyWeek(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanyWeeks) As Boolean
        ' Every runtime error, including a failing field lookup inside the loop, jumps to
        ' PROC_ERR.
        On Error GoTo PROC_ERR

        'Copy the recordset to the collection
        Dim rcolCompanyWeeks As clsCompanyWeeks
        Dim rsCompanyWeeks As ADODB.Recordset
        Dim rroCompanyWeek As clsCompanyWeek

        ' A fresh collection is built on each call, so items from an earlier call are never merged
        ' in; rcol is only replaced once the loop has finished.
        rcolCompanyWeeks = New clsCompanyWeeks
        rroCompanyWeek = New clsCompanyWeek

        ' Copies the object reference, not the data, so MoveFirst and MoveNext below move the
        ' caller's recordset, which is left at EOF after a filled copy.
        rsCompanyWeeks = rst

        With rsCompanyWeeks
            ' An empty recordset has BOF set, so the loop is skipped and False is returned;
            ' otherwise MoveFirst rewinds a recordset the caller may already have moved through.
            If Not (.BOF) Then
                .MoveFirst()

                Do While Not .EOF
                    ' Add("") gives back the item it put into the collection, and the properties
                    ' below are written straight onto that returned object.
                    rroCompanyWeek = rcolCompanyWeeks.Add("")
                    ' Null keys and numbers become -1, so a row with a null lngFKCompany yields
                    ' FKCompany = -1, which looks the same as a stored -1.
                    If IsDBNull(.Fields("lngPKCompanyWeek").Value) Then
                        rroCompanyWeek.PKCompanyWeek = -1
                    Else
                        rroCompanyWeek.PKCompanyWeek = .Fields("lngPKCompanyWeek").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        rroCompanyWeek.FKCompany = -1
                    Else
                        rroCompanyWeek.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngWeekNumber").Value) Then
                        rroCompanyWeek.WeekNumber = -1
                    Else
                        rroCompanyWeek.WeekNumber = .Fields("lngWeekNumber").Value
                    End If
                    ' Null dates become 1/1/1800; a week with no pay date comes back with PayDate
                    ' = #1/1/1800#, which callers have to test for instead of Nothing.
                    If IsDBNull(.Fields("dtmWeekStartDate").Value) Then
                        rroCompanyWeek.WeekStartDate = #1/1/1800#
                    Else
                        rroCompanyWeek.WeekStartDate = .Fields("dtmWeekStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmWeekEndDate").Value) Then
                        rroCompanyWeek.WeekEndDate = #1/1/1800#
                    Else
                        rroCompanyWeek.WeekEndDate = .Fields("dtmWeekEndDate").Value
                    End If
                    If IsDBNull(.Fields("dtmPayDate").Value) Then
                        rroCompanyWeek.PayDate = #1/1/1800#
                    Else
                        rroCompanyWeek.PayDate = .Fields("dtmPayDate").Value
                    End If

                    ' Without this step the loop would never reach EOF.
                    .MoveNext()
                Loop

                rroCompanyWeek = Nothing
                CopyRstToCollForCompanyWeek = True
            Else
                'recordset is empty so return false to display a message
                CopyRstToCollForCompanyWeek = False
            End If
        End With

        ' Releases only this local reference; the caller's rst is left open at its current
        ' position.
        rsCompanyWeeks = Nothing
        ' Runs in both the empty and the filled case, so after a False result rcol still receives
        ' a new empty collection rather than keeping its old value.
        rcol = rcolCompanyWeeks

' Reached by falling through after rcol has been set; clearing the locals here leaves rcol holding
' its own reference to the collection.
PROC_EXIT:
        rroCompanyWeek = Nothing
        rcolCompanyWeeks = Nothing
        Exit Function

PROC_ERR:
        ' Error 3265 is not reported; Resume Next carries on with the statement after the one that
        ' failed, so copying goes on with the remaining statements and rows.
        If Err.Number = 3265 Then Resume Next
        With Err
            ' UCase makes the comparison case-insensitive; an error whose source is the
            ' application title is relabelled with this method's name, while errors from other
            ' sources keep theirs.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForCompanyWeek"
            End If
            ' Raising from inside the handler ends the call with the original number and
            ' description, skipping the assignment to rcol, which then keeps whatever it held
            ' before.
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Works like the company-week copy but fills one clsContact per row, from the title key and
    ''' name through email, telephone, fax, address, message and invoice columns to the price-list
    ''' key.
    ''' </summary>
    Private Function CopyRstToCollForContact(ByRef rst As ADODB.Recordset, ByRef rcol As clsContacts) As Boolean
        On Error GoTo PROC_ERR

        'Copy the recordset to the collection
        Dim rcolContacts As clsContacts
        Dim rsContacts As ADODB.Recordset
        Dim rroContact As clsContact

        ' A new collection per call, so rcol never gains contacts left over from a previous load.
        rcolContacts = New clsContacts
        rroContact = New clsContact

        ' Same reference as the caller's rst, so the cursor movement below is visible to the
        ' caller.
        rsContacts = rst

        With rsContacts
            ' BOF set means no rows to copy, giving False and, further down, an empty collection
            ' in rcol.
            If Not (.BOF) Then
                .MoveFirst()

                Do While Not .EOF
                    ' Each row produces its own item through Add(""), and every property below is
                    ' set on that item.
                    rroContact = rcolContacts.Add("")
                    ' Numeric keys fall back to -1 when null, the same rule as lngFKLUTitle and
                    ' lngFKPriceList follow.
                    If IsDBNull(.Fields("lngPKContact").Value) Then
                        rroContact.PKContact = -1
                    Else
                        rroContact.PKContact = .Fields("lngPKContact").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUTitle").Value) Then
                        rroContact.FKLUTitle = -1
                    Else
                        rroContact.FKLUTitle = .Fields("lngFKLUTitle").Value
                    End If
                    ' Null text becomes "", so a contact with no surname stored and one stored as
                    ' empty text look the same afterwards.
                    If IsDBNull(.Fields("strSurname").Value) Then
                        rroContact.Surname = ""
                    Else
                        rroContact.Surname = .Fields("strSurname").Value
                    End If
                    If IsDBNull(.Fields("strForename").Value) Then
                        rroContact.Forename = ""
                    Else
                        rroContact.Forename = .Fields("strForename").Value
                    End If
                    If IsDBNull(.Fields("strEmail").Value) Then
                        rroContact.Email = ""
                    Else
                        rroContact.Email = .Fields("strEmail").Value
                    End If
                    If IsDBNull(.Fields("strEmailType").Value) Then
                        rroContact.EmailType = ""
                    Else
                        rroContact.EmailType = .Fields("strEmailType").Value
                    End If
                    ' Null flags become False, so a null blnEmailPreferred reads exactly like a
                    ' stored False.
                    If IsDBNull(.Fields("blnEmailPreferred").Value) Then
                        rroContact.EmailPreferred = False
                    Else
                        rroContact.EmailPreferred = .Fields("blnEmailPreferred").Value
                    End If
                    If IsDBNull(.Fields("strTelephoneNumber").Value) Then
                        rroContact.TelephoneNumber = ""
                    Else
                        rroContact.TelephoneNumber = .Fields("strTelephoneNumber").Value
                    End If
                    ' Same False default for the mobile flag; the telephone and fax flags all
                    ' follow this rule.
                    If IsDBNull(.Fields("blnTelephoneMobile").Value) Then
                        rroContact.TelephoneMobile = False
                    Else
                        rroContact.TelephoneMobile = .Fields("blnTelephoneMobile").Value
                    End If
                    If IsDBNull(.Fields("strTelephoneType").Value) Then
                        rroContact.TelephoneType = ""
                    Else
                        rroContact.TelephoneType = .Fields("strTelephoneType").Value
                    End If
                    If IsDBNull(.Fields("blnTelephonePreferred").Value) Then
                        rroContact.TelephonePreferred = False
                    Else
                        rroContact.TelephonePreferred = .Fields("blnTelephonePreferred").Value
                    End If
                    If IsDBNull(.Fields("strTelephoneExtension").Value) Then
                        rroContact.TelephoneExtension = ""
                    Else
                        rroContact.TelephoneExtension = .Fields("strTelephoneExtension").Value
                    End If
                    If IsDBNull(.Fields("strFaxNumber").Value) Then
                        rroContact.FaxNumber = ""
                    Else
                        rroContact.FaxNumber = .Fields("strFaxNumber").Value
                    End If
                    If IsDBNull(.Fields("blnFaxMobile").Value) Then
                        rroContact.FaxMobile = False
                    Else
                        rroContact.FaxMobile = .Fields("blnFaxMobile").Value
                    End If
                    If IsDBNull(.Fields("strFaxType").Value) Then
                        rroContact.FaxType = ""
                    Else
                        rroContact.FaxType = .Fields("strFaxType").Value
                    End If
                    If IsDBNull(.Fields("blnFaxPreferred").Value) Then
                        rroContact.FaxPreferred = False
                    Else
                        rroContact.FaxPreferred = .Fields("blnFaxPreferred").Value
                    End If
                    If IsDBNull(.Fields("strFaxExtension").Value) Then
                        rroContact.FaxExtension = ""
                    Else
                        rroContact.FaxExtension = .Fields("strFaxExtension").Value
                    End If
                    ' A null blnBureau is read as False, the same as a contact explicitly marked
                    ' as not a bureau.
                    If IsDBNull(.Fields("blnBureau").Value) Then
                        rroContact.Bureau = False
                    Else
                        rroContact.Bureau = .Fields("blnBureau").Value
                    End If
                    If IsDBNull(.Fields("strCompanyName").Value) Then
                        rroContact.CompanyName = ""
                    Else
                        rroContact.CompanyName = .Fields("strCompanyName").Value
                    End If
                    If IsDBNull(.Fields("strBacsNo").Value) Then
                        rroContact.BacsNo = ""
                    Else
                        rroContact.BacsNo = .Fields("strBacsNo").Value
                    End If
                    If IsDBNull(.Fields("strAddress1").Value) Then
                        rroContact.Address1 = ""
                    Else
                        rroContact.Address1 = .Fields("strAddress1").Value
                    End If
                    If IsDBNull(.Fields("strAddress2").Value) Then
                        rroContact.Address2 = ""
                    Else
                        rroContact.Address2 = .Fields("strAddress2").Value
                    End If
                    If IsDBNull(.Fields("strAddress3").Value) Then
                        rroContact.Address3 = ""
                    Else
                        rroContact.Address3 = .Fields("strAddress3").Value
                    End If
                    If IsDBNull(.Fields("strAddress4").Value) Then
                        rroContact.Address4 = ""
                    Else
                        rroContact.Address4 = .Fields("strAddress4").Value
                    End If
                    If IsDBNull(.Fields("strPostcode").Value) Then
                        rroContact.Postcode = ""
                    Else
                        rroContact.Postcode = .Fields("strPostcode").Value
                    End If
                    If IsDBNull(.Fields("strCountry").Value) Then
                        rroContact.Country = ""
                    Else
                        rroContact.Country = .Fields("strCountry").Value
                    End If
                    If IsDBNull(.Fields("strLogoLocation").Value) Then
                        rroContact.LogoLocation = ""
                    Else
                        rroContact.LogoLocation = .Fields("strLogoLocation").Value
                    End If
                    If IsDBNull(.Fields("strWebsite").Value) Then
                        rroContact.Website = ""
                    Else
                        rroContact.Website = .Fields("strWebsite").Value
                    End If
                    If IsDBNull(.Fields("strWorkTimes").Value) Then
                        rroContact.WorkTimes = ""
                    Else
                        rroContact.WorkTimes = .Fields("strWorkTimes").Value
                    End If
                    If IsDBNull(.Fields("strSignature").Value) Then
                        rroContact.Signature = ""
                    Else
                        rroContact.Signature = .Fields("strSignature").Value
                    End If
                    If IsDBNull(.Fields("strFooter").Value) Then
                        rroContact.Footer = ""
                    Else
                        rroContact.Footer = .Fields("strFooter").Value
                    End If
                    If IsDBNull(.Fields("strEmailSubject").Value) Then
                        rroContact.EmailSubject = ""
                    Else
                        rroContact.EmailSubject = .Fields("strEmailSubject").Value
                    End If
                    If IsDBNull(.Fields("strEmailMessage").Value) Then
                        rroContact.EmailMessage = ""
                    Else
                        rroContact.EmailMessage = .Fields("strEmailMessage").Value
                    End If
                    If IsDBNull(.Fields("strCompanyEmailSubject").Value) Then
                        rroContact.CompanyEmailSubject = ""
                    Else
                        rroContact.CompanyEmailSubject = .Fields("strCompanyEmailSubject").Value
                    End If
                    If IsDBNull(.Fields("strCompanyEmailMessage").Value) Then
                        rroContact.CompanyEmailMessage = ""
                    Else
                        rroContact.CompanyEmailMessage = .Fields("strCompanyEmailMessage").Value
                    End If
                    If IsDBNull(.Fields("strInvoicePrefix").Value) Then
                        rroContact.InvoicePrefix = ""
                    Else
                        rroContact.InvoicePrefix = .Fields("strInvoicePrefix").Value
                    End If
                    If IsDBNull(.Fields("strInvoiceSuffix").Value) Then
                        rroContact.InvoiceSuffix = ""
                    Else
                        rroContact.InvoiceSuffix = .Fields("strInvoiceSuffix").Value
                    End If
                    ' A null seed becomes -1; for example, a row whose lngInvoiceNumberSeed is
                    ' null gives InvoiceNumberSeed = -1, so code reading the seed sees -1 rather
                    ' than a missing value.
                    If IsDBNull(.Fields("lngInvoiceNumberSeed").Value) Then
                        rroContact.InvoiceNumberSeed = -1
                    Else
                        rroContact.InvoiceNumberSeed = .Fields("lngInvoiceNumberSeed").Value
                    End If
                    If IsDBNull(.Fields("strCompaniesHouseNumber").Value) Then
                        rroContact.CompaniesHouseNumber = ""
                    Else
                        rroContact.CompaniesHouseNumber = .Fields("strCompaniesHouseNumber").Value
                    End If
                    If IsDBNull(.Fields("strVATNo").Value) Then
                        rroContact.VATNo = ""
                    Else
                        rroContact.VATNo = .Fields("strVATNo").Value
                    End If
                    If IsDBNull(.Fields("strInvoicePaymentMessage").Value) Then
                        rroContact.InvoicePaymentMessage = ""
                    Else
                        rroContact.InvoicePaymentMessage = .Fields("strInvoicePaymentMessage").Value
                    End If
                    If IsDBNull(.Fields("strInvoiceFooter").Value) Then
                        rroContact.InvoiceFooter = ""
                    Else
                        rroContact.InvoiceFooter = .Fields("strInvoiceFooter").Value
                    End If
                    ' Last column copied; a null price-list key also becomes -1.
                    If IsDBNull(.Fields("lngFKPriceList").Value) Then
                        rroContact.FKPriceList = -1
                    Else
                        rroContact.FKPriceList = .Fields("lngFKPriceList").Value
                    End If

                    ' Advances to the next row so the loop ends at EOF.
                    .MoveNext()
                Loop

                rroContact = Nothing
                ' Set only after every row has been copied, and only in the branch that ran the
                ' loop.
                CopyRstToCollForContact = True
            Else
                'recordset is empty so return false to display a message
                CopyRstToCollForContact = False
            End If
        End With

        ' Drops the local reference only; the caller's recordset itself stays open.
        rsContacts = Nothing
        ' Assigned whether or not rows were found, so the caller always gets a collection back
        ' unless an error is raised first.
        rcol = rcolContacts

PROC_EXIT:
        ' The locals are cleared after rcol already holds the collection, so the caller's copy
        ' survives.
        rroContact = Nothing
        rcolContacts = Nothing
        Exit Function

PROC_ERR:
        ' Error 3265 is passed over as in the company-week copy, resuming at the next statement
        ' instead of raising.
        If Err.Number = 3265 Then Resume Next
        With Err
            ' Only errors whose source matches the application title, compared in upper case, are
            ' relabelled with this method's name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForContact"
            End If
            ' Any other error goes back to the caller with its number and description unchanged,
            ' and rcol is left as it was.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
