' Loads pension fund records from an ADODB recordset into a new clsPensionFunds collection,
' creating one clsPensionFund per row and copying each column onto a property of the same meaning.
' Any database null becomes a fixed placeholder that depends on the column's prefix: -1 for "lng"
' columns, an empty string for "str", False for "bln", 0 for "dbl" and 1 January 1800 for "dtm".
' The caller passes in an open recordset and a collection variable. The function moves the cursor
' to the first row, walks to EOF, and only then hands the finished collection back through rcol.
' The Boolean result tells the caller whether the recordset had any rows to copy.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports ADODB

Imports TALMEVIK1617DAEOY.DB
Imports System

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Both arguments are ByRef. rst is left positioned at EOF after a successful copy. rcol is
    ''' replaced with a new collection rather than added to, so any items it held before the call
    ''' are no longer reachable through it. The function returns True when BOF was not set on entry
    ''' and False otherwise. An empty recordset has BOF set, so it returns False and still hands
    ''' back an empty collection.
    ''' </summary>
    Private Function CopyRstToCollForPensionFund(ByRef rst As ADODB.Recordset, ByRef rcol As clsPensionFunds) As Boolean
        ' This is unstructured error handling. Every runtime error in the body jumps to ErrLabel,
        ' which either resumes or re-raises. No error is silently swallowed except number 3265.
        On Error GoTo ErrLabel
        Dim rtn As Boolean
        ' The rows are gathered in a local collection and assigned to rcol only after the loop
        ' finishes. Because of this, an error that is re-raised leaves the caller's rcol exactly
        ' as it was before the call.
        Dim col As New clsPensionFunds
        Dim itm As New clsPensionFund
        With rst
            ' In ADO, BOF is True for an empty recordset. Testing it here skips MoveFirst, which
            ' would raise an error when there are no rows, and takes the False branch instead.
            If Not .BOF Then
                ' Rewinding means rows the caller has already scrolled past are still copied. It
                ' also means the copy always starts at the first row, whatever the cursor position
                ' was on entry.
                .MoveFirst()
                Do While Not .EOF
                    ' Each row gets a fresh item from col.Add, called with an empty argument.
                    ' Every column below is then written onto the object that Add returned, so the
                    ' item is already in the collection before its fields are filled in.
                    itm = col.Add("")
                    ' Nullable whole-number columns map to -1 instead of 0, so a caller can tell
                    ' "no value" apart from a real zero. For example, a row whose lngFKCompany is
                    ' null gives FKCompany = -1. Any code that reads these keys must treat -1 as
                    ' absent.
                    If IsDBNull(.Fields("lngPKPensionFund").Value) Then
                        itm.PKPensionFund = -1
                    Else
                        ' Field.Value is an Object. With Option Strict Off it is converted
                        ' implicitly to the property's type. A value that cannot be converted
                        ' raises an error other than 3265, so the handler re-raises it and the
                        ' copy stops.
                        itm.PKPensionFund = .Fields("lngPKPensionFund").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        itm.FKCompany = -1
                    Else
                        itm.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngFKGeneralLedger").Value) Then
                        itm.FKGeneralLedger = -1
                    Else
                        itm.FKGeneralLedger = .Fields("lngFKGeneralLedger").Value
                    End If
                    ' Null text columns become an empty string. After loading, a stored empty
                    ' string and a null look the same.
                    If IsDBNull(.Fields("strPensionFundName").Value) Then
                        itm.PensionFundName = ""
                    Else
                        itm.PensionFundName = .Fields("strPensionFundName").Value
                    End If
                    If IsDBNull(.Fields("strSchemeRef").Value) Then
                        itm.SchemeRef = ""
                    Else
                        itm.SchemeRef = .Fields("strSchemeRef").Value
                    End If
                    If IsDBNull(.Fields("strSCONCOMP").Value) Then
                        itm.SCONCOMP = ""
                    Else
                        itm.SCONCOMP = .Fields("strSCONCOMP").Value
                    End If
                    If IsDBNull(.Fields("strSCONCOMPSuffix").Value) Then
                        itm.SCONCOMPSuffix = ""
                    Else
                        itm.SCONCOMPSuffix = .Fields("strSCONCOMPSuffix").Value
                    End If
                    If IsDBNull(.Fields("lngSCONCOMPSchemeType").Value) Then
                        itm.SCONCOMPSchemeType = -1
                    Else
                        itm.SCONCOMPSchemeType = .Fields("lngSCONCOMPSchemeType").Value
                    End If
                    If IsDBNull(.Fields("strSCONCOSR").Value) Then
                        itm.SCONCOSR = ""
                    Else
                        itm.SCONCOSR = .Fields("strSCONCOSR").Value
                    End If
                    If IsDBNull(.Fields("strSCONCOSRSuffix").Value) Then
                        itm.SCONCOSRSuffix = ""
                    Else
                        itm.SCONCOSRSuffix = .Fields("strSCONCOSRSuffix").Value
                    End If
                    If IsDBNull(.Fields("lngSCONCOSRSchemeType").Value) Then
                        itm.SCONCOSRSchemeType = -1
                    Else
                        itm.SCONCOSRSchemeType = .Fields("lngSCONCOSRSchemeType").Value
                    End If
                    ' Null flag columns become False, so after loading a stored False cannot be
                    ' told apart from a null.
                    If IsDBNull(.Fields("blnIRAPP").Value) Then
                        itm.IRAPP = False
                    Else
                        itm.IRAPP = .Fields("blnIRAPP").Value
                    End If
                    If IsDBNull(.Fields("lngECONSCONSelection").Value) Then
                        itm.ECONSCONSelection = -1
                    Else
                        itm.ECONSCONSelection = .Fields("lngECONSCONSelection").Value
                    End If
                    If IsDBNull(.Fields("blnGrossLessBasicRateTax").Value) Then
                        itm.GrossLessBasicRateTax = False
                    Else
                        itm.GrossLessBasicRateTax = .Fields("blnGrossLessBasicRateTax").Value
                    End If
                    If IsDBNull(.Fields("blnHoliday").Value) Then
                        itm.Holiday = False
                    Else
                        itm.Holiday = .Fields("blnHoliday").Value
                    End If
                    If IsDBNull(.Fields("dtmLockedDate").Value) Then
                        ' The date 1 January 1800 is the placeholder for a null date. Code that
                        ' checks whether a fund is locked, or whether a date was ever set, has to
                        ' compare against this exact value rather than test for Nothing.
                        itm.LockedDate = #1/1/1800#
                    Else
                        itm.LockedDate = .Fields("dtmLockedDate").Value
                    End If
                    If IsDBNull(.Fields("strLockedBy").Value) Then
                        itm.LockedBy = ""
                    Else
                        itm.LockedBy = .Fields("strLockedBy").Value
                    End If
                    If IsDBNull(.Fields("dtmCreationDate").Value) Then
                        itm.CreationDate = #1/1/1800#
                    Else
                        itm.CreationDate = .Fields("dtmCreationDate").Value
                    End If
                    If IsDBNull(.Fields("dtmModificationDate").Value) Then
                        itm.ModificationDate = #1/1/1800#
                    Else
                        itm.ModificationDate = .Fields("dtmModificationDate").Value
                    End If
                    If IsDBNull(.Fields("blnEeGrossLessBasicRateTax").Value) Then
                        itm.EeGrossLessBasicRateTax = False
                    Else
                        itm.EeGrossLessBasicRateTax = .Fields("blnEeGrossLessBasicRateTax").Value
                    End If
                    If IsDBNull(.Fields("blnErGrossLessBasicRateTax").Value) Then
                        itm.ErGrossLessBasicRateTax = False
                    Else
                        itm.ErGrossLessBasicRateTax = .Fields("blnErGrossLessBasicRateTax").Value
                    End If
                    If IsDBNull(.Fields("blnEeCalcBetweenLELandUAP").Value) Then
                        itm.EeCalcBetweenLELandUAP = False
                    Else
                        itm.EeCalcBetweenLELandUAP = .Fields("blnEeCalcBetweenLELandUAP").Value
                    End If
                    If IsDBNull(.Fields("blnErCalcBetweenLELandUAP").Value) Then
                        itm.ErCalcBetweenLELandUAP = False
                    Else
                        itm.ErCalcBetweenLELandUAP = .Fields("blnErCalcBetweenLELandUAP").Value
                    End If
                    If IsDBNull(.Fields("blnEeCalcBetweenLELandUEL").Value) Then
                        itm.EeCalcBetweenLELandUEL = False
                    Else
                        itm.EeCalcBetweenLELandUEL = .Fields("blnEeCalcBetweenLELandUEL").Value
                    End If
                    If IsDBNull(.Fields("blnErCalcBetweenLELandUEL").Value) Then
                        itm.ErCalcBetweenLELandUEL = False
                    Else
                        itm.ErCalcBetweenLELandUEL = .Fields("blnErCalcBetweenLELandUEL").Value
                    End If
                    If IsDBNull(.Fields("blnErPaysEeNIRebate").Value) Then
                        itm.ErPaysEeNIRebate = False
                    Else
                        itm.ErPaysEeNIRebate = .Fields("blnErPaysEeNIRebate").Value
                    End If
                    ' Null numeric percentages and amounts become 0. A missing percentage
                    ' therefore behaves the same as a 0% contribution in any code that uses these
                    ' values.
                    If IsDBNull(.Fields("dblEePercentage").Value) Then
                        itm.EePercentage = 0
                    Else
                        itm.EePercentage = .Fields("dblEePercentage").Value
                    End If
                    If IsDBNull(.Fields("dblErPercentage").Value) Then
                        itm.ErPercentage = 0
                    Else
                        itm.ErPercentage = .Fields("dblErPercentage").Value
                    End If
                    If IsDBNull(.Fields("blnEeAboveUEL").Value) Then
                        itm.EeAboveUEL = False
                    Else
                        itm.EeAboveUEL = .Fields("blnEeAboveUEL").Value
                    End If
                    If IsDBNull(.Fields("blnErAboveUEL").Value) Then
                        itm.ErAboveUEL = False
                    Else
                        itm.ErAboveUEL = .Fields("blnErAboveUEL").Value
                    End If
                    If IsDBNull(.Fields("blnQualifyingScheme").Value) Then
                        itm.QualifyingScheme = False
                    Else
                        itm.QualifyingScheme = .Fields("blnQualifyingScheme").Value
                    End If
                    ' MaximumContribution is filled from a "dbl" column, while MaxContribution a
                    ' few lines below comes from a "bln" column. Each follows its own null rule: 0
                    ' for this one, False for the other.
                    If IsDBNull(.Fields("dblMaximumContribution").Value) Then
                        itm.MaximumContribution = 0
                    Else
                        itm.MaximumContribution = .Fields("dblMaximumContribution").Value
                    End If
                    If IsDBNull(.Fields("blnNetPayArrangement").Value) Then
                        itm.NetPayArrangement = False
                    Else
                        itm.NetPayArrangement = .Fields("blnNetPayArrangement").Value
                    End If
                    If IsDBNull(.Fields("blnMaxContribution").Value) Then
                        itm.MaxContribution = False
                    Else
                        itm.MaxContribution = .Fields("blnMaxContribution").Value
                    End If
                    If IsDBNull(.Fields("blnEmployeeCalcBetweenAELowerAndUpper").Value) Then
                        itm.EmployeeCalcBetweenAELowerAndUpper = False
                    Else
                        itm.EmployeeCalcBetweenAELowerAndUpper = .Fields("blnEmployeeCalcBetweenAELowerAndUpper").Value
                    End If
                    If IsDBNull(.Fields("blnErCalcBetweenAELowerAndUpper").Value) Then
                        itm.ErCalcBetweenAELowerAndUpper = False
                    Else
                        itm.ErCalcBetweenAELowerAndUpper = .Fields("blnErCalcBetweenAELowerAndUpper").Value
                    End If
                    If IsDBNull(.Fields("dblMinEEContribution").Value) Then
                        itm.MinEEContribution = 0
                    Else
                        itm.MinEEContribution = .Fields("dblMinEEContribution").Value
                    End If
                    If IsDBNull(.Fields("dblMinTotalContribution").Value) Then
                        itm.MinTotalContribution = 0
                    Else
                        itm.MinTotalContribution = .Fields("dblMinTotalContribution").Value
                    End If
                    ' Foreign key columns follow the same -1 rule as the primary key. A fund with
                    ' no beneficiary gets FKBeneficiary = -1.
                    If IsDBNull(.Fields("lngFKBeneficiary").Value) Then
                        itm.FKBeneficiary = -1
                    Else
                        itm.FKBeneficiary = .Fields("lngFKBeneficiary").Value
                    End If
                    If IsDBNull(.Fields("blnDefaultAEPension").Value) Then
                        itm.DefaultAEPension = False
                    Else
                        itm.DefaultAEPension = .Fields("blnDefaultAEPension").Value
                    End If
                    If IsDBNull(.Fields("lngAEPensionType").Value) Then
                        itm.AEPensionType = -1
                    Else
                        itm.AEPensionType = .Fields("lngAEPensionType").Value
                    End If
                    If IsDBNull(.Fields("blnSelfCertified").Value) Then
                        itm.SelfCertified = False
                    Else
                        itm.SelfCertified = .Fields("blnSelfCertified").Value
                    End If
                    If IsDBNull(.Fields("blnSalaryExchange").Value) Then
                        itm.SalaryExchange = False
                    Else
                        itm.SalaryExchange = .Fields("blnSalaryExchange").Value
                    End If
                    If IsDBNull(.Fields("dblErNICReinvestment").Value) Then
                        itm.ErNICReinvestment = 0
                    Else
                        itm.ErNICReinvestment = .Fields("dblErNICReinvestment").Value
                    End If
                    If IsDBNull(.Fields("strNOWPayCode").Value) Then
                        itm.NOWPayCode = ""
                    Else
                        itm.NOWPayCode = .Fields("strNOWPayCode").Value
                    End If
                    If IsDBNull(.Fields("strNOWERCode").Value) Then
                        itm.NOWERCode = ""
                    Else
                        itm.NOWERCode = .Fields("strNOWERCode").Value
                    End If
                    If IsDBNull(.Fields("strNOWSchemeCode").Value) Then
                        itm.NOWSchemeCode = ""
                    Else
                        itm.NOWSchemeCode = .Fields("strNOWSchemeCode").Value
                    End If
                    If IsDBNull(.Fields("blnPapdisFormat").Value) Then
                        itm.PapdisFormat = False
                    Else
                        itm.PapdisFormat = .Fields("blnPapdisFormat").Value
                    End If
                    If IsDBNull(.Fields("lngFKAEGroup").Value) Then
                        itm.FKAEGroup = -1
                    Else
                        itm.FKAEGroup = .Fields("lngFKAEGroup").Value
                    End If
                    If IsDBNull(.Fields("lngFKPaymentSource").Value) Then
                        itm.FKPaymentSource = -1
                    Else
                        itm.FKPaymentSource = .Fields("lngFKPaymentSource").Value
                    End If
                    If IsDBNull(.Fields("blnUseQEDefinitionForPensionablePay").Value) Then
                        itm.UseQEDefinitionForPensionablePay = False
                    Else
                        itm.UseQEDefinitionForPensionablePay = .Fields("blnUseQEDefinitionForPensionablePay").Value
                    End If
                    If IsDBNull(.Fields("lngWPKPensionFund").Value) Then
                        itm.WPKPensionFund = -1
                    Else
                        itm.WPKPensionFund = .Fields("lngWPKPensionFund").Value
                    End If
                    ' Columns carrying the "enm" prefix are read as whole numbers and also fall
                    ' back to -1 on null. The property therefore holds -1 for a missing status
                    ' rather than any particular enumeration member.
                    If IsDBNull(.Fields("lngenmPortalRowStatus").Value) Then
                        itm.enmPortalRowStatus = -1
                    Else
                        itm.enmPortalRowStatus = .Fields("lngenmPortalRowStatus").Value
                    End If
                    If IsDBNull(.Fields("dtmSchemeSetupSubmissionSent").Value) Then
                        ' SchemeSetupSubmissionSent uses the same 1 January 1800 placeholder as
                        ' the other date columns. A null here therefore reads as that fixed date,
                        ' not as an unset value.
                        itm.SchemeSetupSubmissionSent = #1/1/1800#
                    Else
                        itm.SchemeSetupSubmissionSent = .Fields("dtmSchemeSetupSubmissionSent").Value
                    End If
                    If IsDBNull(.Fields("lngAcknowledgementId").Value) Then
                        itm.AcknowledgementId = -1
                    Else
                        itm.AcknowledgementId = .Fields("lngAcknowledgementId").Value
                    End If
                    If IsDBNull(.Fields("blnPensionSyncScopeSubmitted").Value) Then
                        itm.PensionSyncScopeSubmitted = False
                    Else
                        itm.PensionSyncScopeSubmitted = .Fields("blnPensionSyncScopeSubmitted").Value
                    End If
                    If IsDBNull(.Fields("blnUsePensionProviderAPI").Value) Then
                        itm.UsePensionProviderAPI = False
                    Else
                        itm.UsePensionProviderAPI = .Fields("blnUsePensionProviderAPI").Value
                    End If
                    If IsDBNull(.Fields("lngFKSchemeSetupSubmissionID").Value) Then
                        itm.FKSchemeSetupSubmissionID = -1
                    Else
                        itm.FKSchemeSetupSubmissionID = .Fields("lngFKSchemeSetupSubmissionID").Value
                    End If
                    If IsDBNull(.Fields("lngenmPensionSchemeStatus").Value) Then
                        itm.enmPensionSchemeStatus = -1
                    Else
                        itm.enmPensionSchemeStatus = .Fields("lngenmPensionSchemeStatus").Value
                    End If
                    If IsDBNull(.Fields("strPensionSchemeRegistryNumber").Value) Then
                        itm.PensionSchemeRegistryNumber = ""
                    Else
                        itm.PensionSchemeRegistryNumber = .Fields("strPensionSchemeRegistryNumber").Value
                    End If
                    If IsDBNull(.Fields("lngenmEmployeeReferenceTypeForComms").Value) Then
                        itm.enmEmployeeReferenceTypeForComms = -1
                    Else
                        itm.enmEmployeeReferenceTypeForComms = .Fields("lngenmEmployeeReferenceTypeForComms").Value
                    End If
                    ' WFKCompany is the last column copied. Its null value becomes -1, in the same
                    ' way as FKCompany above.
                    If IsDBNull(.Fields("lngWFKCompany").Value) Then
                        itm.WFKCompany = -1
                    Else
                        itm.WFKCompany = .Fields("lngWFKCompany").Value
                    End If
                    ' Moving to the next row is what ends the loop. Without it, the same row would
                    ' be added again and again and EOF would never be reached.
                    .MoveNext()
                Loop
                ' Releases the reference to the last row's item. The collection keeps whatever it
                ' holds, so this does not remove anything from it.
                itm = Nothing
                ' This is True even when some columns were missing and skipped through the 3265
                ' path. The result only says that rows were present, not that every field was
                ' found.
                rtn = True
            Else
                rtn = False
            End If
        End With
        ' The hand-back happens only on the normal path. Any error that is re-raised exits before
        ' this line, which is why rcol is untouched in that case.
        rcol = col
        itm = Nothing
        col = Nothing
        ' Returns True after a full pass over a non-empty recordset, and False when BOF was set on
        ' entry.
        CopyRstToCollForPensionFund = rtn
        Exit Function
ErrLabel:
        With Err
            ' 3265 is the ADO error raised when a field name is not in the recordset's Fields
            ' collection. Resume Next continues after the failing statement, so a column missing
            ' from the query does not stop the copy. The affected property keeps whatever value
            ' the following statements leave it with.
            If .Number = 3265 Then
                Resume Next
            End If
            ' The source is relabelled only when it equals the application title, compared without
            ' regard to case. Errors reported by ADO or other components keep their own source, so
            ' the caller can still see where they came from. Errors raised inside this application
            ' are tagged with this method's name instead.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPensionFund"
            End If
            ' Re-raises with the original number and description, so callers can still test the
            ' same error numbers. The local collection is discarded, and rcol keeps the value it
            ' had before the call.
            .Raise(.Number, .Source, .Description)
        End With
    End Function

End Class
