' Checks a pay run against the company's period calendar, reports whether the form's pay has a
' negative net amount, and fills the NI code drop-down for the selected tax year. The pay-date
' check gets the employee's pay frequency and scans the company's weekly, two-weekly or
' four-weekly calendar for the current period and the one before it. It then tests whether the two
' pay dates are exactly one period apart, and asks the user before going on when they are not. The
' NI list is built from every NI code lookup row, filtered by the first four digits of the tax
' year. Each method's error handler stamps errors from this application with the method name and
' raises them again.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports NORSAVELShared.modFileNames
Imports NorteTor
Imports Microsoft.VisualBasic.Compatibility
Imports NORSAVEL.modMain
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modEnums
Imports NORSAVEL.modControls
Imports NORSAVEL.modErrorHandler
Imports NORSAVEL.modRegistry
Imports NORSAVEL.modFileIO
Imports ADODB
Imports NORMEVEX.QTACPRL
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the pay dates don't line up and the user answers No to the prompt,
    ''' and False in every other case, including when the user answers Yes.
    ''' </summary>
    Function PayDateInNextTaxYear() As Boolean

        On Error GoTo L1
        Dim lngEmpCode As Integer
        lngEmpCode = gobjGlobalData.CurrentEmployee.PKEmployee

        Dim mDteWkEndSix, mDtePayDateSix As Date
        Dim mDteWkEndSixMinOne, mDtePayDateSixMinOne As Date

        Dim mIntDiff As Double
        Dim mStrMsg As String
        Dim mLngMsg As Long
        Dim mDTPayDate As Date
        Dim mLngPayFrequency As Long
        Dim mStrError As String = ""
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyFourWeeks As clsCompanyFourWeeks

        Dim objCompanyWeek As clsCompanyWeek
        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim objCompanyFourWeek As clsCompanyFourWeek

        mLngPayFrequency = ReturnPayFrequency(lngEmpCode, mStrError)

        Select Case mLngPayFrequency
            Case 2
                objCompanyWeeks = New clsCompanyWeeks
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeeks) Then
                    For Each objCompanyWeek In objCompanyWeeks.CollectionObj
                        ' One pass over the calendar picks up both the current period (PayWM) and
                        ' the previous one. If either is not found, its dates stay at the default
                        ' value.
                        If objCompanyWeek.WeekNumber = mObjPay.PayWM Then
                            mDteWkEndSix = objCompanyWeek.WeekEndDate
                            mDtePayDateSix = objCompanyWeek.PayDate
                        ElseIf objCompanyWeek.WeekNumber = mObjPay.PayWM - 1 Then
                            mDteWkEndSixMinOne = objCompanyWeek.WeekEndDate
                            mDtePayDateSixMinOne = objCompanyWeek.PayDate

                        End If

                    Next
                End If
                mIntDiff = 7
            Case 3
                objCompanyTwoWeeks = New clsCompanyTwoWeeks
                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyTwoWeeks) Then
                    For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj
                        If objCompanyTwoWeek.WeekNumber = mObjPay.PayWM Then
                            mDteWkEndSix = objCompanyTwoWeek.WeekEndDate
                            mDtePayDateSix = objCompanyTwoWeek.PayDate
                        ElseIf objCompanyTwoWeek.WeekNumber = mObjPay.PayWM - 2 Then
                            mDteWkEndSixMinOne = objCompanyTwoWeek.WeekEndDate
                            mDtePayDateSixMinOne = objCompanyTwoWeek.PayDate
                        End If
                    Next
                End If
                mIntDiff = 14
            Case 4
                objCompanyFourWeeks = New clsCompanyFourWeeks
                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeeks) Then
                    For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj
                        If objCompanyFourWeek.WeekNumber = mObjPay.PayWM Then
                            mDteWkEndSix = objCompanyFourWeek.WeekEndDate
                            mDtePayDateSix = objCompanyFourWeek.PayDate
                        ElseIf objCompanyFourWeek.WeekNumber = mObjPay.PayWM - 4 Then
                            mDteWkEndSixMinOne = objCompanyFourWeek.WeekEndDate
                            mDtePayDateSixMinOne = objCompanyFourWeek.PayDate
                        End If

                    Next
                End If
                mIntDiff = 28

        End Select

        ' Weekly example: if the previous pay date is 28 March, the expected date is 4 April, and
        ' any other stored date for the current period brings up the prompt.
        If mDtePayDateSix <> DateAdd(DateInterval.Day, mIntDiff, mDtePayDateSixMinOne) Then

            ' Builds "06/04/" followed by the year the next tax year starts in (2018 for 2017-2018).
            ' CDate parses this with the current culture, so the day/month order depends on regional
            ' settings.
            mDTPayDate = CDate("06/04/" & (CInt(gobjGlobalData.TaxYear.Substring(0, 4)) + 1))
            ' mDTPayDate is turned into text using the current culture's short date format.
            mStrMsg = "If your normal payslip date is not before " & _
                mDTPayDate & ", " & vbCrLf & _
                "then you should not pay an employee in week 53, 54 or 56," & vbCrLf & _
                "but should use the software for the new tax year." & vbCrLf & vbCrLf & _
                "Do you wish to continue?"
            mLngMsg = MsgBox(mStrMsg, MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

            ' A Yes lets the caller carry on (False). A No returns True.
            If mLngMsg = MsgBoxResult.Yes Then
                PayDateInNextTaxYear = False
            Else
                PayDateInNextTaxYear = True
            End If
        End If
        Exit Function
L1:
        With Err()
            ' Only errors whose source is this application get the method name as their source.
            ' Errors from other components keep their own source when raised again.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.PayDateInNextTaxYear"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Private Function AdjustPayIfNegative(ByRef robjPAYEData As clsPAYEData) As Boolean
        On Error GoTo L0
        Dim mBlnFlag As Boolean = False
        With mObjPay
            ' A net pay of exactly zero does not count as negative. The result depends only on
            ' mObjPay, not on robjPAYEData.
            If .NetPay < 0 Then
                mBlnFlag = True
            End If
        End With
        AdjustPayIfNegative = mBlnFlag
        Exit Function
L0:     With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.AdjustPayIfNegative"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Function PopulateLookupNICode() As Boolean

        On Error GoTo L0

        Dim mobjLookupNICode As VELRERIX.clsLUNICode
        Dim mobjLookupNICodes As VELRERIX.clsLUNICodes
        Dim mstrCurrentNICode As String
        Dim mWashCRSTCode As Boolean
        Dim MDIObject As frmMDI
        Dim mlngTaxYear As Long
        Dim OldCursor As System.Windows.Forms.Cursor

        MDIObject = Application.OpenForms("frmMDI")

        OldCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        Const mconFrmName As String = "NI Codes"
        mobjLookupNICodes = New clsLUNICodes

        PopulateLookupNICode = gobjVELRERIX.TorteTecSelectEntitiesLookup( _
                "LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.FieldsAll, _
                mobjLookupNICodes, False, False)

        If PopulateLookupNICode Then

            With cboNICCode
                .Items.Clear()
                ' With Option Strict Off, the four-character year is compared as a number, so a
                ' year such as 2002 sets the flag that keeps the COSR code in the list.
                If gobjGlobalData.TaxYear.Substring(0, 4) < 2003 Then
                    mWashCRSTCode = True
                Else
                    mWashCRSTCode = False
                End If
                mlngTaxYear = Val(LeftString(gobjGlobalData.TaxYear, 4)) ' calculate once
                For Each mobjLookupNICode In mobjLookupNICodes.CollectionObj

                    With mobjLookupNICode
                        mstrCurrentNICode = .NICode
                    End With

                    ' From 2016 onward, only codes whose first letter is A, B, C, H, J, M, X or Z
                    ' are listed, and each item shows just that letter.
                    If mlngTaxYear >= "2016" Then
                        If InStr("A|B|C|H|J|M|X|Z", mstrCurrentNICode.Substring(0, 1)) > 0 Then
                            .Items.Add(New DataItem(mobjLookupNICode.PKLUNICode, mstrCurrentNICode.Substring(0, 1)))
                        End If
                    Else
                        If InStr(1, "MZIK", mstrCurrentNICode.Substring(0, 1)) > 0 And mlngTaxYear >= 2015 Then
                            .Items.Add(New DataItem(mobjLookupNICode.PKLUNICode, mstrCurrentNICode.Substring(0, 1)))
                        ElseIf InStr(1, "FGS", mstrCurrentNICode.Substring(0, 1)) > 0 And mlngTaxYear >= 2012 Then
                            'Don't add these options at all.
                        ElseIf InStr(1, "FGS", mstrCurrentNICode.Substring(0, 1)) > 0 And mlngTaxYear < 2012 Then
                            ' F, G and S codes are listed only before 2012. The COSR code with
                            ' this exact name is dropped from 2003 onward.
                            .Items.Add(New DataItem(mobjLookupNICode.PKLUNICode, mstrCurrentNICode.Substring(0, 1)))
                        ElseIf mobjLookupNICode.NICode = "c - (COSR) C/out Employer Only Rate" And Not mWashCRSTCode Then
                            'Dont add it
                        ElseIf InStr(1, "JL", mstrCurrentNICode.Substring(0, 1)) > 0 And mlngTaxYear >= 2003 Then
                            ' J and L codes are listed from 2003 onward and never before.
                            .Items.Add(New DataItem(mobjLookupNICode.PKLUNICode, mstrCurrentNICode.Substring(0, 1)))
                        ElseIf InStr(1, "JL", mstrCurrentNICode.Substring(0, 1)) > 0 And mlngTaxYear < 2003 Then
                            'Dont add it
                        ElseIf InStr(1, "FGSJLMZIK", mstrCurrentNICode.Substring(0, 1)) = 0 Then
                            ' Any first letter not handled above is always listed.
                            .Items.Add(New DataItem(mobjLookupNICode.PKLUNICode, mstrCurrentNICode.Substring(0, 1)))
                        End If
                    End If
                Next
                ' The first item is selected by default. If no code passes the filter, setting the
                ' index raises an error, which goes to L0.
                .SelectedIndex = 0

            End With
        Else
            Call DisplayInformationMessage("Couldn't obtain a list of " & mconFrmName)
        End If

        mobjLookupNICodes = Nothing
        mobjLookupNICode = Nothing
        Cursor.Current = OldCursor

        Exit Function

L0:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.PopulateLookupNICode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


End Class
