' Converts ADODB recordsets of report and section rows into the program's typed collection
' classes, one private converter per row type. Each converter builds a fresh collection and walks
' the recordset from its first row. For every row it adds one object to the collection and copies
' each named column into a property, putting a fixed default in place of database nulls. It hands
' the collection back through the ByRef argument and returns whether any rows were found. All four
' share one error pattern: a missing column error is skipped, and any other error is re-raised
' under the converter's own name.
Option Strict Off
Option Explicit On

Imports ADODB
Imports QTAC1617DAEOY
Partial Public Class clsQTACBL


    ''' <summary>
    ''' Fills rcol with one clsReportImportAnomaly per row of rst, keeping the recordset's row
    ''' order, and returns True when rst held at least one row. rst is passed ByRef and is left
    ''' positioned at EOF after a successful copy, so a caller that reuses it must move back first.
    ''' </summary>
    Private Function CopyRstToCollForReportImportAnomaly( _
        ByRef rst As Recordset, _
        ByRef rcol As clsReportImportAnomalys) _
        As Boolean

        ' Every runtime error in the body, including a column lookup or conversion failure, jumps
        ' to PROC_ERR below.
        On Error GoTo PROC_ERR

        ' The collection is built locally and only assigned to rcol after the loop, so an error
        ' raised mid-copy leaves the caller's rcol as it was.
        Dim rcolLocal As clsReportImportAnomalys
        Dim objLocal As clsReportImportAnomaly

        'create a new collection object
        rcolLocal = New clsReportImportAnomalys
        'create a new obje
        objLocal = New clsReportImportAnomaly

        With rst
            ' An empty recordset has BOF set, so this test is what separates "no rows" from "some
            ' rows". For example, zero rows returns False with an empty collection, and three rows
            ' returns True with three objects.
            If .BOF = False Then
                ' Rewinds to the first row so rows the cursor had already passed before the call
                ' are still copied.
                .MoveFirst()
                Do While .EOF = False

                    ' Add creates the new item inside the collection and returns it, so every
                    ' property set below lands on the object already stored there. The empty
                    ' string is the only argument passed to Add in every converter here.
                    objLocal = rcolLocal.Add("")

                    'iterate through all pre-defined properties
                    If IsDBNull(.Fields("lngPKReportImportAnomaly").Value) Then
                        ' Numeric keys and codes that are null become -1. For example, a row whose
                        ' lngBatchCode is NULL and lngSequenceNumber is 7 yields BatchCode -1 and
                        ' SequenceNumber 7.
                        objLocal.PKReportImportAnomaly = -1
                    Else
                        objLocal.PKReportImportAnomaly = .Fields("lngPKReportImportAnomaly").Value
                    End If
                    If IsDBNull(.Fields("lngBatchCode").Value) Then
                        objLocal.BatchCode = -1
                    Else
                        objLocal.BatchCode = .Fields("lngBatchCode").Value
                    End If
                    If IsDBNull(.Fields("lngSequenceNumber").Value) Then
                        objLocal.SequenceNumber = -1
                    Else
                        objLocal.SequenceNumber = .Fields("lngSequenceNumber").Value
                    End If
                    If IsDBNull(.Fields("strEmployee").Value) Then
                        ' Null text columns become an empty string, so Employee, StaffNumber and
                        ' Anomaly are never Nothing after the copy.
                        objLocal.Employee = ""
                    Else
                        objLocal.Employee = .Fields("strEmployee").Value
                    End If
                    If IsDBNull(.Fields("strStaffNumber").Value) Then
                        objLocal.StaffNumber = ""
                    Else
                        objLocal.StaffNumber = .Fields("strStaffNumber").Value
                    End If
                    If IsDBNull(.Fields("strAnomaly").Value) Then
                        objLocal.Anomaly = ""
                    Else
                        objLocal.Anomaly = .Fields("strAnomaly").Value
                    End If
                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        objLocal.FKUser = -1
                    Else
                        ' With Option Strict Off, each Value is converted implicitly to the
                        ' property's type. A value that cannot be converted raises an error that
                        ' PROC_ERR re-raises.
                        objLocal.FKUser = .Fields("lngFKUser").Value
                    End If

                    ' Advancing must stay the last step of the loop body; without it EOF never
                    ' becomes True and the loop would not end.
                    .MoveNext()
                    Loop

                objLocal = Nothing
                ' True is only set after the loop has walked every row, so it means the whole
                ' recordset was copied.
                CopyRstToCollForReportImportAnomaly = True


            Else
                ' Even on this path, execution falls through to the rcol assignment, so the caller
                ' receives an empty collection rather than keeping its old one.
                CopyRstToCollForReportImportAnomaly = False
            End If

        End With

        'in this case, return the new collection
        rcol = rcolLocal

        ' Stops the normal path here so it does not run into the error handler below.
        Exit Function

        PROC_ERR:
        ' 3265 is ADO's "item not found" error for a column name missing from Fields. Resume Next
        ' continues from the statement after the failed lookup, so a recordset lacking one of
        ' these columns is still copied instead of aborting the whole conversion.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            ' An error whose Source is just the application title is relabelled with this method's
            ' qualified name. The comparison ignores case, and errors from other sources keep
            ' their original Source.
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForReportImportAnomaly"
            End If
            ' Re-raises with the original number and description to the caller. rcol is not
            ' assigned on this path.
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Same conversion as the import anomaly copier, for remittance report rows, which carry keys,
    ''' period and sort fields plus many monetary amounts.
    ''' </summary>
    Private Function CopyRstToCollForReportIRRemittance( _
        ByRef rst As Recordset, _
        ByRef rcol As clsReportIRRemittances) _
        As Boolean

        On Error GoTo PROC_ERR

        Dim rcolLocal As clsReportIRRemittances
        Dim objLocal As clsReportIRRemittance

        'create a new collection object
        rcolLocal = New clsReportIRRemittances
        'create a new obje
        objLocal = New clsReportIRRemittance

        With rst
            ' Empty recordset: returns False and still hands back an empty collection.
            If .BOF = False Then
                .MoveFirst()
                Do While .EOF = False

                    ' The returned item already belongs to rcolLocal; the assignments below fill
                    ' it in place.
                    objLocal = rcolLocal.Add("")

                    'iterate through all pre-defined properties
                    If IsDBNull(.Fields("lngPKReportIRRemittance").Value) Then
                        ' Keys, lookup codes, section, pay period and sort order use -1 for null,
                        ' matching the other converters.
                        objLocal.PKReportIRRemittance = -1
                    Else
                        objLocal.PKReportIRRemittance = .Fields("lngPKReportIRRemittance").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUPayFrequency").Value) Then
                        objLocal.FKLUPayFrequency = -1
                    Else
                        objLocal.FKLUPayFrequency = .Fields("lngFKLUPayFrequency").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        objLocal.FKCompany = -1
                    Else
                        objLocal.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUTaxYear").Value) Then
                        objLocal.FKLUTaxYear = -1
                    Else
                        objLocal.FKLUTaxYear = .Fields("lngFKLUTaxYear").Value
                    End If
                    If IsDBNull(.Fields("lngSection").Value) Then
                        objLocal.Section = -1
                    Else
                        objLocal.Section = .Fields("lngSection").Value
                    End If
                    If IsDBNull(.Fields("lngPayPeriod").Value) Then
                        objLocal.PayPeriod = -1
                    Else
                        objLocal.PayPeriod = .Fields("lngPayPeriod").Value
                    End If
                    If IsDBNull(.Fields("lngSortOrder").Value) Then
                        objLocal.SortOrder = -1
                    Else
                        objLocal.SortOrder = .Fields("lngSortOrder").Value
                    End If
                    If IsDBNull(.Fields("strPayPeriodDesc").Value) Then
                        objLocal.PayPeriodDesc = ""
                    Else
                        objLocal.PayPeriodDesc = .Fields("strPayPeriodDesc").Value
                    End If
                    If IsDBNull(.Fields("dblIncomeTax").Value) Then
                        ' Monetary columns use 0 for null instead of -1. For example, a row with
                        ' dblIncomeTax NULL and dblSLoan 12.5 gives IncomeTax 0 and SLoan 12.5, so
                        ' a total over the collection treats a missing amount as nothing paid.
                        objLocal.IncomeTax = 0
                    Else
                        objLocal.IncomeTax = .Fields("dblIncomeTax").Value
                    End If
                    If IsDBNull(.Fields("dblSLoan").Value) Then
                        objLocal.SLoan = 0
                    Else
                        objLocal.SLoan = .Fields("dblSLoan").Value
                    End If
                    If IsDBNull(.Fields("dblTaxCredits").Value) Then
                        objLocal.TaxCredits = 0
                    Else
                        objLocal.TaxCredits = .Fields("dblTaxCredits").Value
                    End If
                    If IsDBNull(.Fields("dblNetNic").Value) Then
                        objLocal.NetNic = 0
                    Else
                        objLocal.NetNic = .Fields("dblNetNic").Value
                    End If
                    If IsDBNull(.Fields("dblSicknessPaymentRec").Value) Then
                        objLocal.SicknessPaymentRec = 0
                    Else
                        objLocal.SicknessPaymentRec = .Fields("dblSicknessPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblMaternityPaymentRec").Value) Then
                        objLocal.MaternityPaymentRec = 0
                    Else
                        objLocal.MaternityPaymentRec = .Fields("dblMaternityPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblMaternityPaymentNIComp").Value) Then
                        objLocal.MaternityPaymentNIComp = 0
                    Else
                        objLocal.MaternityPaymentNIComp = .Fields("dblMaternityPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblPaternityPaymentRec").Value) Then
                        objLocal.PaternityPaymentRec = 0
                    Else
                        objLocal.PaternityPaymentRec = .Fields("dblPaternityPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblPaternityPaymentNIComp").Value) Then
                        objLocal.PaternityPaymentNIComp = 0
                    Else
                        objLocal.PaternityPaymentNIComp = .Fields("dblPaternityPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblAdoptionPaymentRec").Value) Then
                        objLocal.AdoptionPaymentRec = 0
                    Else
                        objLocal.AdoptionPaymentRec = .Fields("dblAdoptionPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblAdoptionPaymentNIComp").Value) Then
                        objLocal.AdoptionPaymentNIComp = 0
                    Else
                        objLocal.AdoptionPaymentNIComp = .Fields("dblAdoptionPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblSubContractorTax").Value) Then
                        objLocal.SubContractorTax = 0
                    Else
                        objLocal.SubContractorTax = .Fields("dblSubContractorTax").Value
                    End If
                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        ' FKUser sits among the amounts but is a key, so it takes -1 rather than 0
                        ' when null.
                        objLocal.FKUser = -1
                    Else
                        objLocal.FKUser = .Fields("lngFKUser").Value
                    End If
                    If IsDBNull(.Fields("dblSSPRec2").Value) Then
                        objLocal.SSPRec2 = 0
                    Else
                        objLocal.SSPRec2 = .Fields("dblSSPRec2").Value
                    End If
                    If IsDBNull(.Fields("dblNI2").Value) Then
                        objLocal.NI2 = 0
                    Else
                        objLocal.NI2 = .Fields("dblNI2").Value
                    End If
                    If IsDBNull(.Fields("dblSSPPaid2").Value) Then
                        objLocal.SSPPaid2 = 0
                    Else
                        objLocal.SSPPaid2 = .Fields("dblSSPPaid2").Value
                    End If
                    If IsDBNull(.Fields("dblOrdPatPaymentRec").Value) Then
                        objLocal.OrdPatPaymentRec = 0
                    Else
                        objLocal.OrdPatPaymentRec = .Fields("dblOrdPatPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblAddPatPaymentRec").Value) Then
                        objLocal.AddPatPaymentRec = 0
                    Else
                        objLocal.AddPatPaymentRec = .Fields("dblAddPatPaymentRec").Value
                    End If
                    If IsDBNull(.Fields("dblOrdPatPaymentNIComp").Value) Then
                        objLocal.OrdPatPaymentNIComp = 0
                    Else
                        objLocal.OrdPatPaymentNIComp = .Fields("dblOrdPatPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblAddPatPaymentNIComp").Value) Then
                        objLocal.AddPatPaymentNIComp = 0
                    Else
                        objLocal.AddPatPaymentNIComp = .Fields("dblAddPatPaymentNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblSharedPLNIComp").Value) Then
                        objLocal.SharedPLNIComp = 0
                    Else
                        objLocal.SharedPLNIComp = .Fields("dblSharedPLNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblSharedPLRec").Value) Then
                        objLocal.SharedPLRec = 0
                    Else
                        objLocal.SharedPLRec = .Fields("dblSharedPLRec").Value
                    End If

                    ' Must remain last in the loop body so each row is visited exactly once.
                    .MoveNext()
                    Loop

                objLocal = Nothing
                ' Reached only after every row was copied without an unhandled error.
                CopyRstToCollForReportIRRemittance = True


            Else
                ' The empty collection is still assigned to rcol after this branch.
                CopyRstToCollForReportIRRemittance = False
            End If

        End With

        'in this case, return the new collection
        rcol = rcolLocal

        Exit Function

        PROC_ERR:
        ' A missing column is skipped as in the other converters, so a query that omits, say, one
        ' of the later amount columns still produces objects.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            ' Source is renamed only when it equals the application title, ignoring case.
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForReportIRRemittance"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Builds one clsReportPayAnomaly per row, mainly text columns describing the employee, company
    ''' and anomaly, returning True only when rows were present.
    ''' </summary>
    Private Function CopyRstToCollForReportPayAnomaly( _
        ByRef rst As Recordset, _
        ByRef rcol As clsReportPayAnomalys) _
        As Boolean

        On Error GoTo PROC_ERR

        Dim rcolLocal As clsReportPayAnomalys
        Dim objLocal As clsReportPayAnomaly

        'create a new collection object
        rcolLocal = New clsReportPayAnomalys
        'create a new obje
        objLocal = New clsReportPayAnomaly

        With rst
            If .BOF = False Then
                .MoveFirst()
                Do While .EOF = False

                    ' Each call to Add appends a new item, so duplicate rows in the recordset give
                    ' duplicate objects; nothing here filters them.
                    objLocal = rcolLocal.Add("")

                    'iterate through all pre-defined properties
                    If IsDBNull(.Fields("lngPKReportPayAnomaly").Value) Then
                        objLocal.PKReportPayAnomaly = -1
                    Else
                        objLocal.PKReportPayAnomaly = .Fields("lngPKReportPayAnomaly").Value
                    End If
                    If IsDBNull(.Fields("strEmployee").Value) Then
                        objLocal.Employee = ""
                    Else
                        objLocal.Employee = .Fields("strEmployee").Value
                    End If
                    If IsDBNull(.Fields("strStaffNumber").Value) Then
                        objLocal.StaffNumber = ""
                    Else
                        objLocal.StaffNumber = .Fields("strStaffNumber").Value
                    End If
                    If IsDBNull(.Fields("strAnomaly").Value) Then
                        objLocal.Anomaly = ""
                    Else
                        objLocal.Anomaly = .Fields("strAnomaly").Value
                    End If
                    If IsDBNull(.Fields("strCompanyName").Value) Then
                        ' Text columns, including CompanyName, ClientCode and CompNameExtended,
                        ' default to an empty string when null.
                        objLocal.CompanyName = ""
                    Else
                        objLocal.CompanyName = .Fields("strCompanyName").Value
                    End If
                    If IsDBNull(.Fields("strClientCode").Value) Then
                        objLocal.ClientCode = ""
                    Else
                        objLocal.ClientCode = .Fields("strClientCode").Value
                    End If
                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        ' FKUser is the only key besides the primary key here, and both become -1
                        ' when null.
                        objLocal.FKUser = -1
                    Else
                        objLocal.FKUser = .Fields("lngFKUser").Value
                    End If
                    If IsDBNull(.Fields("strCompNameExtended").Value) Then
                        objLocal.CompNameExtended = ""
                    Else
                        objLocal.CompNameExtended = .Fields("strCompNameExtended").Value
                    End If

                    ' Advancing last keeps the loop finite and the collection in recordset order.
                    .MoveNext()
                    Loop

                objLocal = Nothing
                CopyRstToCollForReportPayAnomaly = True


            Else
                ' No rows: False, with an empty collection still returned through rcol.
                CopyRstToCollForReportPayAnomaly = False
            End If

        End With

        'in this case, return the new collection
        rcol = rcolLocal

        Exit Function

        PROC_ERR:
        ' Error 3265 for a missing column is skipped and copying continues.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForReportPayAnomaly"
            End If
            ' Re-raised with its number and description unchanged; rcol keeps whatever the caller
            ' passed in.
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' Converts section rows into clsSections, using the same empty check, row walk, null defaults
    ''' and error handling as the report converters above.
    ''' </summary>
    Private Function CopyRstToCollForSection( _
        ByRef rst As Recordset, _
        ByRef rcol As clsSections) _
        As Boolean

        On Error GoTo PROC_ERR

        Dim rcolLocal As clsSections
        Dim objLocal As clsSection

        'create a new collection object
        rcolLocal = New clsSections
        'create a new obje
        objLocal = New clsSection

        With rst
            If .BOF = False Then
                .MoveFirst()
                Do While .EOF = False

                    ' Add returns the stored item that the four assignments below populate.
                    objLocal = rcolLocal.Add("")

                    'iterate through all pre-defined properties
                    If IsDBNull(.Fields("lngPKSection").Value) Then
                        objLocal.PKSection = -1
                    Else
                        objLocal.PKSection = .Fields("lngPKSection").Value
                    End If
                    If IsDBNull(.Fields("blnModifiable").Value) Then
                        ' A null flag becomes False, so a section with no stored value is treated
                        ' as not modifiable.
                        objLocal.Modifiable = False
                    Else
                        objLocal.Modifiable = .Fields("blnModifiable").Value
                    End If
                    If IsDBNull(.Fields("strDescription").Value) Then
                        ' Description and Section are text and become an empty string when null;
                        ' PKSection takes -1.
                        objLocal.Description = ""
                    Else
                        objLocal.Description = .Fields("strDescription").Value
                    End If
                    If IsDBNull(.Fields("strSection").Value) Then
                        objLocal.Section = ""
                    Else
                        objLocal.Section = .Fields("strSection").Value
                    End If

                    ' Last step of each pass; moving earlier would copy values from the wrong row.
                    .MoveNext()
                    Loop

                objLocal = Nothing
                ' True means at least one section row was found and copied.
                CopyRstToCollForSection = True


            Else
                ' With no rows the caller gets an empty clsSections and False.
                CopyRstToCollForSection = False
            End If

        End With

        'in this case, return the new collection
        rcol = rcolLocal

        Exit Function

        PROC_ERR:
        ' Missing columns, error 3265, are skipped so the copy goes on.
        If Err.Number = 3265 Then
            Resume Next
        End If
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForSection"
            End If
            ' All other errors propagate to the caller, carrying this method's name when the
            ' Source was the application title.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
