' Copies one VELRERIX.clsPay pay record onto another, property by property, as a routine of
' frmMain. CopyPAYObject writes each listed source property to the destination in turn, including
' keys, brought-forward totals, statutory payment amounts and print flags. It then clears a "-1"
' BACSReference on both objects. Any error is re-raised with a source naming this method, so the
' function either returns True or raises.
Imports BRASAVEL
Imports System.ServiceProcess
Imports VELRERIX
Imports DORVAVO
Imports TelreNia1718
Imports NORMEVEX
Imports GalneRen1718
Imports SysaVio
Imports QuataFen
Imports NorteTor
Imports ADODB
Imports BELDAVO
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports EvlaLio
Imports SolviDex

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Other Routines"
    ''' <summary>
    ''' Both arguments are object references. The destination is changed in place, and the source
    ''' can be changed too through its BACSReference.
    ''' </summary>
    Public Function CopyPAYObject(ByRef robjPAYFrom As VELRERIX.clsPay, ByRef robjPAYTo As VELRERIX.clsPay) As Boolean
        ' A failing assignment jumps to the handler, leaving the destination holding whatever
        ' properties were copied before the failure.
        On Error GoTo CopyPAYObject_Error

        ' Because 1 = 0 is never true, the Else branch runs whatever QPayMode the current employee
        ' has.
        If gobjGlobalData.CurrentEmployee.QPayMode = True AndAlso 1 = 0 Then

        Else
            With robjPAYTo
                ' Each value is read from the source and written to the matching destination
                ' property. If an error occurs, the sequence stops at that point.
                .BasicHrs = robjPAYFrom.BasicHrs
                .BasicPay = robjPAYFrom.BasicPay
                .BasicRate = robjPAYFrom.BasicRate
                .BFGP = robjPAYFrom.BFGP
                .BFTaxGrs = robjPAYFrom.BFTaxGrs
                .BFHolsTaken = robjPAYFrom.BFHolsTaken
                .BFKTax = robjPAYFrom.BFKTax
                .BFNIEarnings = robjPAYFrom.BFNIEarnings
                .BFNIGrs = robjPAYFrom.BFNIGrs
                .BFRound = robjPAYFrom.BFRound
                .BFSLoan = robjPAYFrom.BFSLoan
                .BFSMP = robjPAYFrom.BFSMP
                .BFSSP = robjPAYFrom.BFSSP
                ' ssp - added next line
                .BFSAP = robjPAYFrom.BFSAP
                .BFSPP = robjPAYFrom.BFSPP
                .BFOSPP = robjPAYFrom.BFOSPP
                .BFSharedPL = robjPAYFrom.BFSharedPL
                .BFTax = robjPAYFrom.BFTax
                .BFWFTC = robjPAYFrom.BFWFTC
                .CalculateStudentLoan = robjPAYFrom.CalculateStudentLoan
                .CFPeriods = robjPAYFrom.CFPeriods
                .CFRound = robjPAYFrom.CFRound
                .CreationDate = robjPAYFrom.CreationDate
                .CumulativeTaxBasis = robjPAYFrom.CumulativeTaxBasis
                .Director = robjPAYFrom.Director
                .DirectorDate = robjPAYFrom.DirectorDate
                .ExactNICMethod = robjPAYFrom.ExactNICMethod
                .FKDepartment = robjPAYFrom.FKDepartment
                .FKDivision = robjPAYFrom.FKDivision
                ' Key fields, including PKPay below, are copied too, so the destination carries
                ' the source's employee and pay identifiers.
                .FKEmployee = robjPAYFrom.FKEmployee
                .FKLocation = robjPAYFrom.FKLocation
                .FKLUNICode = robjPAYFrom.FKLUNICode
                .FKLUPayFrequency = robjPAYFrom.FKLUPayFrequency
                .FKLUPaymentMethod = robjPAYFrom.FKLUPaymentMethod
                .FKLUTaxYear = robjPAYFrom.FKLUTaxYear
                .FKPayBackProcessFirst = robjPAYFrom.FKPayBackProcessFirst
                .FKPayBackProcessNext = robjPAYFrom.FKPayBackProcessNext
                .FKPayBackProcessPrevious = robjPAYFrom.FKPayBackProcessPrevious
                .GrossPay = robjPAYFrom.GrossPay
                .GrossToNet = robjPAYFrom.GrossToNet
                .HolDays = robjPAYFrom.HolDays
                .KTaxUnpaid = robjPAYFrom.KTaxUnpaid
                .NetPay = robjPAYFrom.NetPay
                .NICars = robjPAYFrom.NICars
                .NIEE = robjPAYFrom.NIEE
                .NIEeRebate = robjPAYFrom.NIEeRebate
                .NIEeRefund = robjPAYFrom.NIEeRefund
                .NIER = robjPAYFrom.NIER
                .NIErRebate = robjPAYFrom.NIErRebate
                .NIErRefund = robjPAYFrom.NIErRefund
                .NIRefundNICode = robjPAYFrom.NIRefundNICode
                .NITotal = robjPAYFrom.NITotal
                .NoWksPay = robjPAYFrom.NoWksPay
                .OtherDeductions = robjPAYFrom.OtherDeductions
                .P45GP = robjPAYFrom.P45GP
                .P45Tax = robjPAYFrom.P45Tax
                .PayCF = robjPAYFrom.PayCF
                .PayDate = robjPAYFrom.PayDate
                .PayForPeriod = robjPAYFrom.PayForPeriod
                .PayStatus = robjPAYFrom.PayStatus
                .PayWM = robjPAYFrom.PayWM
                .PensionablePay = robjPAYFrom.PensionablePay
                .PensionDeductions = robjPAYFrom.PensionDeductions
                .PKPay = robjPAYFrom.PKPay
                .ProRataDaysInPeriod = robjPAYFrom.ProRataDaysInPeriod
                .ProRataDaysWorked = robjPAYFrom.ProRataDaysWorked
                .QPayMode = robjPAYFrom.QPayMode
                .SLoanDedn = robjPAYFrom.SLoanDedn
                .SAP = robjPAYFrom.SAP
                .SPP = robjPAYFrom.SPP
                .SharedPL = robjPAYFrom.SharedPL
                .SMP = robjPAYFrom.SMP
                .SMPReclaim = robjPAYFrom.SMPReclaim
                ' ssp - added next line
                .SAPReclaim = robjPAYFrom.SAPReclaim
                .SPPReclaim = robjPAYFrom.SPPReclaim
                .SharedPLReclaim = robjPAYFrom.SharedPLReclaim
                .SSP = robjPAYFrom.SSP
                .SSPBasicAdj = robjPAYFrom.SSPBasicAdj
                .SSPDays = robjPAYFrom.SSPDays
                .SSPStdDays = robjPAYFrom.SSPStdDays
                .Tax = robjPAYFrom.Tax
                .TaxCode = robjPAYFrom.TaxCode
                .TaxCredits = robjPAYFrom.TaxCredits
                .TaxWM = robjPAYFrom.TaxWM
                .CFTotalFreePayTD = robjPAYFrom.CFTotalFreePayTD
                .CFTotalTaxablePayTD = robjPAYFrom.CFTotalTaxablePayTD


                ' Print flags are carried over, so the destination reports the same printed status
                ' for the P11s, payslip and P45 as the source.
                .P11ComboPrinted = robjPAYFrom.P11ComboPrinted
                .P11NIPrinted = robjPAYFrom.P11NIPrinted
                .P11TaxPrinted = robjPAYFrom.P11TaxPrinted
                .PayslipPrinted = robjPAYFrom.PayslipPrinted
                .P45Printed = robjPAYFrom.P45Printed
                .TaxableBenefitTP = robjPAYFrom.TaxableBenefitTP
                .BFTaxableBenefit = robjPAYFrom.BFTaxableBenefit
                ' BACSReference is not copied. The destination keeps its own reference, and only a
                ' value of "-1" on it becomes an empty string: "-1" turns into "" while "ABC"
                ' stays "ABC".
                If .BACSReference = "-1" Then .BACSReference = ""

                .TaxGrs = robjPAYFrom.TaxGrs
                ' The same "-1" clearing is applied to the source object, so calling this method
                ' can alter the record being copied from.
                If robjPAYFrom.BACSReference = "-1" Then robjPAYFrom.BACSReference = ""
            End With
        End If

        ' Returning here keeps the normal path from falling into the error handler below.
        Return True

CopyPAYObject_Error:

        With Err()
            ' UCase makes the check case-insensitive. Only errors carrying this project's own
            ' source name are relabelled to the method, while errors from other components keep
            ' their source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CopyPAYObject"
            ' The error is re-raised with its original number and description, so the caller never
            ' receives False.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
#End Region


End Class
