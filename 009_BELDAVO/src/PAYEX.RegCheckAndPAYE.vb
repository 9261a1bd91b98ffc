' Checks a 16-character registration PIN and then runs one payroll calculation over the class's
' shared fields. PAYE calls REGCHECK first, then Pension, Tax, NIC and, when flagged, SLoan, and
' finally derives NetPay. PAYErr is the state they all share: each later step runs only while it
' is still 0, and 99 stops the run. Two debug routines print the inputs and the tax results.
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Diagnostics.Debug

Partial Public Class PAYEX
    'Version Control

    'Error Message

    Private Sub REGCHECK()
        ' a holds ten lookup strings, one for each digit 0 to 9, used to turn check digits into
        ' the expected check characters.
        Dim a(10) As String, strPINParity As String, strPINData As String, i As Short
        a(0) = "<PIN_KEY_CHAR_0>"
        a(1) = "<PIN_KEY_CHAR_1>"
        a(2) = "<PIN_KEY_CHAR_2>"
        a(3) = "<PIN_KEY_CHAR_3>"
        a(4) = "<PIN_KEY_CHAR_4>"
        a(5) = "<PIN_KEY_CHAR_5>"
        a(6) = "<PIN_KEY_CHAR_6>"
        a(7) = "<PIN_KEY_CHAR_7>"
        a(8) = "<PIN_KEY_CHAR_8>"
        a(9) = "<PIN_KEY_CHAR_9>"
        Dim intCheckDev As Double
        Dim strPINCheck As String
        Dim strPINNo As String
        Dim intProductNo As Integer
        Dim intExpiryYear As Integer
        Dim intDiscount As Integer
        Dim gdtmTime As Date
        strPINNo = LTrim(RTrim(PIN))

        strPINParity = ""

        ' An empty PIN sets 92, which is handled as unregistered rather than invalid, so the
        ' calculation still goes ahead.
        If strPINNo = "" Then
            PAYErr = 92
        ElseIf Len(strPINNo) <> 16 Then
            PAYErr = 91
        Else

            'Check the number format mmm0DDmmmm0MMmm

            'Extract version number - >"DDMM"<
            intProductNo = CInt(Val(Mid(strPINNo, 9, 4)))
            ' Characters 9 to 12 must equal one of the two product constants; Val gives 0 for
            ' non-numeric text.
            If intProductNo <> mlng_PAYEDLL_PRODUCT_NO_SINGLE_USER And intProductNo <> mlng_PAYEDLL_PRODUCT_NO_MULTI_USER Then
                PAYErr = 91
            Else

                'Establish pin expiry number year - >"MM"<
                intExpiryYear = CInt(Val(VB.Left(strPINNo, 6)))
                ' The last two characters are used as a third weighted term in the checksum.
                intDiscount = CInt(Val(VB.Right(strPINNo, 2)))

                strPINCheck = UCase(Mid(strPINNo, 7, 2) & Mid(strPINNo, 13, 2))

                ' The first six characters count three times as one number and once more split
                ' into two 3-digit halves.
                intCheckDev = (intExpiryYear * 3) + (intProductNo * 4) + (intDiscount * 6) + Val(Left(strPINNo, 3)) + Val(Mid(strPINNo, 4, 3))

                ' A checksum of fewer than six digits is rejected, since the extraction below
                ' reads five digits from its right end.
                If Len(LTrim(Str(intCheckDev))) < 6 Then
                    PAYErr = 91
                Else

                    'Extract Char String from digital string eg 1234567890123456

                    strPINData = Mid(Str(intCheckDev), Len(Str(intCheckDev)) - 3, 1) & Mid(Str(intCheckDev), Len(Str(intCheckDev)) - 1, 1) & Mid(Str(intCheckDev), Len(Str(intCheckDev)) - 4, 1) & Mid(Str(intCheckDev), Len(Str(intCheckDev)) - 2, 1)

                    For i = 1 To 4
                        ' Each extracted digit indexes a, and the four results must match
                        ' characters 7, 8, 13 and 14 of the PIN, uppercased.
                        strPINParity = strPINParity & a(CInt(Val(Mid(strPINData, i, 1))))
                    Next

                    If strPINParity = strPINCheck Then
                        PAYErr = 0
                    Else
                        PAYErr = 91
                    End If

                End If ' check length of check deviation

            End If ' Check Product Number

        End If ' Length of Pin number = 16

        If PAYErr = 91 Then
            MsgBox("Invalid PIN Number", MsgBoxStyle.Critical, "PAYE1718.DLL")
            ' 99 makes PAYE exit before any calculation.
            PAYErr = 99 'Closedown
        ElseIf PAYErr = 92 Then
            'If Not between defined time period set return code to 0

            gdtmTime = TimeOfDay
            ' This is a string comparison of the last digit of the current second: at 42s "2"
            ' shows the notice, at 37s "7" does not.
            If VB.Right(CStr(gdtmTime.Second), 1) < "7" Then
                'Unregistered copy
                MsgBox("Unregistered version of PAYE1718.DLL", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "PAYE1718.DLL")
            End If
            PAYErr = 0

        End If


    End Sub

    Public Sub PAYE()

        ' A runtime error in any called routine jumps to ERROR_PAYE, which skips the NetPay sum.
        On Error GoTo ERROR_PAYE

        ' The message is cleared on every run so text from an earlier call does not carry over.
        mvarMessage = ""

        'Product Registration
        REGCHECK()

        If PAYErr = 99 Then
            Exit Sub
        End If

        'Pension
        Pension()

        'Tax
        If PAYErr = 0 Then
            Tax()
        End If
        'National Insurance Contributions
        If PAYErr = 0 Then
            NIC()
        End If

        ' Student loan runs only for TaxYear 2000 onward and when SLoanInd is nonzero.
        If PAYErr = 0 And TaxYear > 1999 And SLoanInd <> 0 Then
            SLoan()
        End If

        'Sum of all tables

        NetPay = BasicPay + PayTaxNIC + PayTaxNoNIC + PayNoTaxNIC + PayNoTaxNoNIC - EePens1 - EePens2 - EePens3 - EePens4 - DedTaxNIC - DedTaxNoNIC - DedNoTaxNIC - DedNoTaxNoNIC + N2GPayAdj - TaxTP - NIEEPaid + BFNIEE - SLoanDedn

        ' The NetPay sum above runs even when a nonzero PAYErr skipped Tax, NIC or SLoan.
        Exit Sub

ERROR_PAYE:
        PAYErr = 99

    End Sub

    ''' <summary>
    ''' Prints the tax results to the debug output.
    ''' </summary>
    Public Function Tax_DisplayOutput() As Boolean
        Debug.Print("CFPayTD = " & CFPayTD)
        Debug.Print("FreePayTD = " & FreePayTD)
        Debug.Print("AddPayTD = " & AddPayTD)
        Debug.Print("TaxPayTD = " & TaxPayTD)
        Debug.Print("TaxDueTD = " & TaxDueTD)
        Debug.Print("KTaxDue = " & KTaxDue)
        Debug.Print("KRegLimit = " & KRegLimit)
        Debug.Print("TaxTP = " & TaxTP)
        Debug.Print("CFKTax = " & CFKTax)
        Debug.Print("CFTaxPaid = " & CFTaxPaid)
        Debug.Print("RebateHeld = " & RebateHeld)
        Debug.Print("EmergencyTaxCode = " & EmergencyTaxCode)
    End Function

    ''' <summary>
    ''' Prints every calculation input, including the PIN, to the debug output and returns True.
    ''' </summary>
    Public Function Tax_DisplayInput() As Boolean
        Debug.Print("PIN = " & PIN)
        Debug.Print("TaxYear = " & TaxYear)
        Debug.Print("TaxCode = " & TaxCode)
        Debug.Print("TaxBasis = " & TaxBasis)
        Debug.Print("PayFreq = " & PayFreq)
        Debug.Print("TaxWM = " & TaxWM)
        Debug.Print("BasicPay = " & BasicPay)
        Debug.Print("PayTaxNIC = " & PayTaxNIC)
        Debug.Print("PayTaxNoNIC = " & PayTaxNoNIC)
        Debug.Print("PayNoTaxNIC = " & PayNoTaxNIC)
        Debug.Print("PayNoTaxNoNIC = " & PayNoTaxNoNIC)
        Debug.Print("EePens1 = " & EePens1)
        Debug.Print("EePens2 = " & EePens2)
        Debug.Print("EePens3 = " & EePens3)
        Debug.Print("EePens4 = " & EePens4)
        Debug.Print("DedTaxNIC = " & DedTaxNIC)
        Debug.Print("DedTaxNoNIC = " & DedTaxNoNIC)
        Debug.Print("DedNoTaxNIC = " & DedNoTaxNIC)
        Debug.Print("DedNoTaxNoNIC = " & DedNoTaxNoNIC)
        Debug.Print("BFPayTD = " & BFPayTD)
        Debug.Print("BFTaxPaid = " & BFTaxPaid)
        Debug.Print("BFTaxDue = " & BFTaxDue)
        Debug.Print("BFKTax = " & BFKTax)
        Debug.Print("ZeroRebate = " & ZeroRebate)
        Debug.Print("PayWks = " & PayWks)
        Return True
    End Function
End Class
