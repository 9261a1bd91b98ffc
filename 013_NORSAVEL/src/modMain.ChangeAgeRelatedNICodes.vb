' Decides whether an employee's NI code letter must move because of age or apprenticeship status,
' and reports the move. ChangeAgeRelatedNICodes loads every NI code lookup record and picks a new
' letter from three things: the current letter, the age that Age gives for the comparison date,
' and the apprenticeship end date. It then resolves that letter to a lookup id through
' IdentifyLUNICodeRecord. The caller gets the new id and letter through ByRef arguments, and a
' True result only when a move happens. The message wording depends on the calling operation, and
' the message is either shown at once or appended to rstrMsg.
Option Strict Off
Option Explicit On
Imports VELRERIX
Imports BRASAVEL
Imports TelreNia1718
Imports DORVAVO

Partial Module modMain

    ''' <summary>
    ''' Returns True only when a new letter was chosen; rlngFKLUNICodeNew and rstrNewNICodeLetter
    ''' then hold the new id and letter. When nothing moves, rlngFKLUNICodeNew keeps the value
    ''' passed in and rstrNewNICodeLetter is cleared. The date 1/1/1800 marks an optional date as
    ''' not supplied. rstrMsg is read through .Length before text is appended to it, so it must not
    ''' be Nothing when a change is reported.
    ''' </summary>
    Public Function ChangeAgeRelatedNICodes(vstrCurrentNICodeLetter As String, _
                    ByRef rlngFKLUNICodeNew As Integer, vdtmDOB As Date, vintNICodeAgeCheckOperation As qgNICodeAgeCheckOperation, ByRef rstrNewNICodeLetter As String, _
                    ByRef rstrMsg As String, Optional ByVal vdtmComparisonDate As Date = #1/1/1800#, Optional ByVal vblnApprentice As Boolean = False, Optional ByVal vdtmApprenticeshipEndDate As Date = #1/1/1800#) As Boolean
        ' Passed to IdentifyLUNICodeRecord with the chosen letter; copied to rlngFKLUNICodeNew
        ' only when a letter is chosen.
        Dim lngFKLUNICode As Integer 'PR Code Structure 1.08
        Dim colLUNICodes As clsLUNICodes
        Dim blnNIChanged As Boolean
        Dim strNICodeLetter As String
        Dim blnApprenticeshipEnded As Boolean
        Dim blnApprenticeshipEndDateSet As Boolean
        Dim blnOvertheApprenticeAge As Boolean
        Dim strApprentAgeLimit As String
        ' Upper age bound for the apprentice rules: an employee on H is moved off it at this age.
        ' It also replaces 21 in strApprentAgeLimit when vblnApprentice is True.
        Const intApprenticeAgeLimit As Integer = 25

        Dim strNICodeChangeMsg As String

        strNICodeLetter = ""
        blnNIChanged = False
        ' Age quoted in the "over N years" messages. It stays 21 unless the caller flags an
        ' apprentice, and the M/Z/I/K branch sets it back to 21.
        strApprentAgeLimit = "21"
        blnApprenticeshipEndDateSet = False
        blnOvertheApprenticeAge = False

        strNICodeChangeMsg = ""

        'PR Code Structure 1.08 start
        On Error GoTo ChangeAgeRelatedNICodes_Error

        ' Only a supplied end date counts in the A and M checks and in the under-25 messages. The
        ' H branch compares the raw date, so there an unsupplied 1/1/1800 end date counts as
        ' already ended for any later comparison date.
        If vdtmApprenticeshipEndDate <> #1/1/1800# Then
            blnApprenticeshipEndDateSet = True
        End If

        If vblnApprentice = True Then
            strApprentAgeLimit = intApprenticeAgeLimit.ToString
        End If
        ' All lookup records are loaded before any check, so IdentifyLUNICodeRecord can resolve
        ' whichever letter is chosen. If the load does not return True, no check runs and the
        ' function returns False with no letter.
        colLUNICodes = New clsLUNICodes

        If gobjVELRERIX.TorteTecSelectEntities("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, colLUNICodes, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgNoSort) = True Then
            ' A date of birth on or before 1/1/1901 skips every check, which leaves the result
            ' False.
            If vdtmDOB > #1/1/1901# Then
                If "A|J|D|L|M".Contains(Left(vstrCurrentNICodeLetter, 1)) And Age(vdtmDOB, vdtmComparisonDate) >= 16 And Age(vdtmDOB, vdtmComparisonDate) < 25 Then
                    'If the Employee has shifted to a different NI Code due to his/her age
                    Select Case Left(vstrCurrentNICodeLetter, 1)
                        Case "A"
                            ' A running apprenticeship takes priority over age. Example: on A aged
                            ' 19, an end date after the comparison date gives H, while no supplied
                            ' end date gives M; aged 22 with no running apprenticeship, nothing
                            ' changes.
                            If blnApprenticeshipEndDateSet And vdtmApprenticeshipEndDate > vdtmComparisonDate Then

                                strNICodeLetter = "H"
                                blnNIChanged = True
                            ElseIf Age(vdtmDOB, vdtmComparisonDate) < 21 Then
                                strNICodeLetter = "M"
                                blnNIChanged = True
                            End If
                            If blnNIChanged Then
                                IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)
                                rlngFKLUNICodeNew = lngFKLUNICode
                            End If

                        Case "M"
                            ' Example: on M aged 22 with no running apprenticeship, the letter
                            ' becomes A; aged 18 it stays on M.
                            If blnApprenticeshipEndDateSet And vdtmApprenticeshipEndDate > vdtmComparisonDate Then

                                strNICodeLetter = "H"
                                blnNIChanged = True
                            ElseIf Age(vdtmDOB, vdtmComparisonDate) >= 21 Then 'Change to A Code if the employee is 21 or above in the current tax year
                                strNICodeLetter = "A"
                                blnNIChanged = True
                            End If
                            If blnNIChanged Then
                                IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)
                                rlngFKLUNICodeNew = lngFKLUNICode
                            End If

                        ' J tests the vblnApprentice flag together with the end date, not whether
                        ' an end date was supplied. With the flag set and a later end date it
                        ' becomes H; otherwise, under 21, it becomes Z.
                        Case "J"
                            'PR Code Structure 1.08 end
                            If vblnApprentice = True And vdtmApprenticeshipEndDate > vdtmComparisonDate Then

                                strNICodeLetter = "H"
                                blnNIChanged = True
                            ElseIf Age(vdtmDOB, vdtmComparisonDate) < 21 Then
                                strNICodeLetter = "Z"
                                blnNIChanged = True
                            End If

                            If blnNIChanged Then
                                IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)
                                rlngFKLUNICodeNew = lngFKLUNICode
                            End If
                        Case "D"
                            ' D and L move only while the employee is under 21.
                            If Age(vdtmDOB, vdtmComparisonDate) < 21 Then
                                ' No apprenticeship test applies to D or L, so an under-21
                                ' employee on D always becomes I, and one on L becomes K.
                                strNICodeLetter = "I"
                                IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)
                                rlngFKLUNICodeNew = lngFKLUNICode
                                blnNIChanged = True
                            End If
                        Case "L"
                            If Age(vdtmDOB, vdtmComparisonDate) < 21 Then
                                strNICodeLetter = "K"
                                IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)
                                rlngFKLUNICodeNew = lngFKLUNICode
                                blnNIChanged = True
                            End If
                    End Select
                    ' The message is built whether or not a letter changed, but it is used only
                    ' when blnNIChanged is True. Apprenticeship wording follows the supplied end
                    ' date test; otherwise the wording picks over or under 21 from the same age
                    ' that chose the letter.
                    Select Case vintNICodeAgeCheckOperation
                        Case qgNICodeAgeCheckOperation.qgEmployee, qgNICodeAgeCheckOperation.qgOpenAndPay
                            If blnApprenticeshipEndDateSet And vdtmApprenticeshipEndDate > vdtmComparisonDate Then
                                strNICodeChangeMsg = "Employee is part of a government recognised apprenticeship scheme and under " & 25 & " years of age. " & _
                                    "Their NI Code letter has been changed to " & strNICodeLetter & "."
                            Else
                                If Age(vdtmDOB, vdtmComparisonDate) >= 21 Then  'Change to A Code if the employee is 21 or above in the current tax year
                                    strNICodeChangeMsg = "Employee is over 21 years of age. " & _
                                        "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                Else
                                    strNICodeChangeMsg = "Employee is under 21 years of age. " & _
                                        "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                End If
                            End If
                        ' This wording quotes the original letter beside the new one, because for
                        ' qgEmployeePayment the text only goes into rstrMsg for the caller to
                        ' show.
                        Case qgNICodeAgeCheckOperation.qgEmployeePayment
                            If blnApprenticeshipEndDateSet And vdtmApprenticeshipEndDate > vdtmComparisonDate Then
                                strNICodeChangeMsg = "This employee's current NI code letter is " & _
                                    vstrCurrentNICodeLetter & ". Employee's should be on NI code letter " & strNICodeLetter & " when they are part of a government recognised apprenticeship " & _
                                    "scheme and under " & 25 & " years of age on their pay date."
                            Else
                                If Age(vdtmDOB, vdtmComparisonDate) >= 21 Then  'Change to A Code if the employee is 21 or above in the current tax year
                                    strNICodeChangeMsg = "This employee's current NI code letter is " & _
                                        vstrCurrentNICodeLetter & ". Employee's should be on NI code letter " & strNICodeLetter & " when they are over 21 years of age on their pay date."
                                Else
                                    strNICodeChangeMsg = "This employee's current NI code letter is " & _
                                        vstrCurrentNICodeLetter & ". Employee's should be on NI code letter " & strNICodeLetter & " when they are under 21 years of age on their pay date."
                                End If
                            End If
                        ' Same wording as the employee case, but for this operation the final
                        ' block always appends the text to rstrMsg rather than showing it.
                        Case qgNICodeAgeCheckOperation.qgUpdateNICodeButton
                            If blnApprenticeshipEndDateSet And vdtmApprenticeshipEndDate > vdtmComparisonDate Then
                                strNICodeChangeMsg = "Employee is part of a government recognised apprenticeship scheme and under " & 25 & " years of age. " & _
                                    "Their NI Code letter has been changed to " & strNICodeLetter
                            Else
                                If Age(vdtmDOB, vdtmComparisonDate) >= 21 Then  'Change to A Code if the employee is 21 or above in the current tax year
                                    strNICodeChangeMsg = "Employee is over 21 years of age. " & _
                                        "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                Else
                                    strNICodeChangeMsg = "Employee is under 21 years of age. " & _
                                        "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                End If
                            End If
                    End Select
                ElseIf "M|Z|I|K".Contains(Left(vstrCurrentNICodeLetter, 1)) And Age(vdtmDOB, vdtmComparisonDate) >= 21 Then
                    'If the Employee has shifted to a different NI Code due to his/her age
                    Select Case Left(vstrCurrentNICodeLetter, 1)
                        Case "M"
                            strNICodeLetter = "A"
                            IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)
                            rlngFKLUNICodeNew = lngFKLUNICode
                            blnNIChanged = True
                            ' Resetting to 21 keeps the message at "over 21" even when
                            ' vblnApprentice raised the limit to 25.
                            strApprentAgeLimit = "21"
                        Case "Z"
                            strNICodeLetter = "J"
                            IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)
                            rlngFKLUNICodeNew = lngFKLUNICode
                            blnNIChanged = True
                            strApprentAgeLimit = "21"
                        Case "I"
                            strNICodeLetter = "D"
                            IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)
                            rlngFKLUNICodeNew = lngFKLUNICode
                            blnNIChanged = True
                            strApprentAgeLimit = "21"
                        Case "K"
                            strNICodeLetter = "L"
                            IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)
                            rlngFKLUNICodeNew = lngFKLUNICode
                            blnNIChanged = True
                            strApprentAgeLimit = "21"
                    End Select

                    ' Each operation gets its own wording of the same change; qgEmployeePayment
                    ' words it as the next pay period.
                    Select Case vintNICodeAgeCheckOperation
                        Case qgNICodeAgeCheckOperation.qgEmployee, qgNICodeAgeCheckOperation.qgOpenAndPay
                            strNICodeChangeMsg = "Employee is now over " & strApprentAgeLimit & " years of age. " & _
                                    "Their NI Code letter has been changed to " & strNICodeLetter & "."
                        Case qgNICodeAgeCheckOperation.qgEmployeePayment
                            strNICodeChangeMsg = "The employee will be over " & strApprentAgeLimit & " years of age in their next pay period. " & _
                                        "Their NI Code letter has been changed to " & strNICodeLetter & "."   'SDS Defect#23223
                        Case qgNICodeAgeCheckOperation.qgUpdateNICodeButton
                            strNICodeChangeMsg = "Employee is over " & strApprentAgeLimit & " years of age on their pay date. " & _
                                "Their NI Code letter has been changed to " & strNICodeLetter & "."
                    End Select
                ElseIf Left(vstrCurrentNICodeLetter, 1) = "H" Then
                    ' An employee on H leaves it when the apprenticeship end date is before the
                    ' comparison date or the age reaches 25. Example: aged 23 with a past end date
                    ' becomes A; aged 19 with a past end date becomes M; aged 26 becomes A
                    ' whatever the end date.
                    If vdtmApprenticeshipEndDate < vdtmComparisonDate Or Age(vdtmDOB, vdtmComparisonDate) >= 25 Then
                        'If the Employee has shifted to a different NI Code due to his/her age
                        If Age(vdtmDOB, vdtmComparisonDate) >= 25 Then
                            ' This flag and blnApprenticeshipEnded only choose the message
                            ' wording; the new letter depends on age alone.
                            blnOvertheApprenticeAge = True
                        Else
                            blnOvertheApprenticeAge = False
                        End If
                        If vdtmApprenticeshipEndDate < vdtmComparisonDate Then
                            blnApprenticeshipEnded = True
                        Else
                            blnApprenticeshipEnded = False
                        End If
                        ' Under 21 returns to M; 21 and over returns to A.
                        If Age(vdtmDOB, vdtmComparisonDate) < 21 Then
                            strNICodeLetter = "M"
                        Else
                            strNICodeLetter = "A"
                        End If
                        'PR Code Structure 1.08 start
                        IdentifyLUNICodeRecord(strNICodeLetter, colLUNICodes, lngFKLUNICode)

                        rlngFKLUNICodeNew = lngFKLUNICode
                        'PR Code Structure 1.08 end
                        blnNIChanged = True

                        Select Case vintNICodeAgeCheckOperation
                            Case qgNICodeAgeCheckOperation.qgEmployee, qgNICodeAgeCheckOperation.qgOpenAndPay
                                ' Reaching the age limit is reported ahead of an ended
                                ' apprenticeship, so an employee who is 25 with an expired end
                                ' date gets the age wording.
                                If blnOvertheApprenticeAge Then
                                    strNICodeChangeMsg = "The employee is now over the apprentice age limit of " & intApprenticeAgeLimit.ToString & ". Their NI Code letter has been changed to " & strNICodeLetter & "."
                                Else
                                    If blnApprenticeshipEnded Then
                                        strNICodeChangeMsg = "The employee's apprenticeship period has ended. " & _
                                            "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                    Else
                                        strNICodeChangeMsg = "Employee is now over " & strApprentAgeLimit & " years of age. " & _
                                        "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                    End If
                                End If
                            Case qgNICodeAgeCheckOperation.qgEmployeePayment
                                If blnOvertheApprenticeAge Then
                                    strNICodeChangeMsg = "The employee is now over the apprentice age limit of " & intApprenticeAgeLimit.ToString & ". Their NI Code letter has been changed to " & strNICodeLetter & "."
                                Else
                                    If blnApprenticeshipEnded Then
                                        strNICodeChangeMsg = "The employee apprenticeship period has ended. " & _
                                            "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                    Else
                                        strNICodeChangeMsg = "The employee will be over " & strApprentAgeLimit & " years of age in their next pay period. " & _
                                            "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                    End If
                                End If
                            Case qgNICodeAgeCheckOperation.qgUpdateNICodeButton
                                If blnOvertheApprenticeAge Then
                                    strNICodeChangeMsg = "The employee is now over the apprentice age limit of " & intApprenticeAgeLimit.ToString & ". Their NI Code letter has been changed to " & strNICodeLetter & "."
                                Else
                                    If blnApprenticeshipEnded Then
                                        strNICodeChangeMsg = "The apprenticeship period has ended. " & _
                                            "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                    Else
                                        strNICodeChangeMsg = "Employee is over " & strApprentAgeLimit & " years of age on their pay date. " & _
                                            "Their NI Code letter has been changed to " & strNICodeLetter & "."
                                    End If
                                End If
                        End Select
                    End If
                End If
                ' For qgEmployee and qgOpenAndPay outside a multi-period calculation, the message
                ' is shown at once and rstrMsg is left alone. In every other case the message is
                ' appended to rstrMsg.
                If blnNIChanged Then
                    If vintNICodeAgeCheckOperation = qgNICodeAgeCheckOperation.qgEmployee Or vintNICodeAgeCheckOperation = qgNICodeAgeCheckOperation.qgOpenAndPay Then
                        If gobjGlobalData.MultiPeriodCalc = False Then
                            DisplayWarningMessage((strNICodeChangeMsg))
                        Else
                            ' A CRLF separates messages, so repeated calls that share rstrMsg
                            ' build one line per change.
                            If rstrMsg.Length > 0 Then
                                rstrMsg = rstrMsg & vbCrLf
                            End If
                            rstrMsg = rstrMsg & strNICodeChangeMsg
                        End If
                    Else
                        If rstrMsg.Length > 0 Then
                            rstrMsg = rstrMsg & vbCrLf
                        End If
                        rstrMsg = rstrMsg & strNICodeChangeMsg
                    End If

                End If
            End If
        End If
        ' Set on every exit that reaches here, including when nothing matched. The caller
        ' therefore reads this call's letter, or none, rather than an earlier value.
        rstrNewNICodeLetter = strNICodeLetter
        ChangeAgeRelatedNICodes = blnNIChanged
        Exit Function
' Errors are re-raised with the same number and description. A source of NORSAVEL, in any letter
' case, is replaced by this function's name so the caller can tell where the error arose. ByRef
' outputs assigned before the error, such as rlngFKLUNICodeNew, keep those values.
ChangeAgeRelatedNICodes_Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ChangeAgeRelatedNICodes"
            End If
            .Raise(Err.Number, .Source, .Description)
        End With
    End Function


End Module
