' Helpers for company and tax-submission data. They strip spaces from a stored tax reference and
' pull an error number, location and text out of a GovTalk XML reply. Others check free text
' against fixed character sets, test a ten-digit reference against its leading check digit, and
' gate a CIS run on required company fields. The functions share no state with each other; they
' read and write company records through gobjVELRERIX and gobjGlobalData and report problems
' through message helpers. Each function ends in a handler that tags the error with its own name
' and raises it again; ReturnErrorFromXML first absorbs error 91.
Option Strict Off
Option Explicit On

Imports NORSAVEL.XMLGovTalk
Imports VELRERIX.clsGlobalPrinterSetting.enumReportSettings
Imports BRASAVEL
Imports NORSAVEL.GovTalkWrapper
Imports System.Data.SqlClient
Imports EvlaLio
Imports NORSAVEL.modGovTalk
Imports NORSAVEL.frmBackupAndRestore


Partial Module modFBI

        ''' <summary>
        ''' Removes every space from the company's tax reference and saves the company only when
        ''' that changed something. The result is the update call's return value, and it stays at
        ''' the default False when the reference had no spaces. The new TaxRef is set on the
        ''' caller's object before the save, so the object keeps the stripped value whatever the
        ''' update returns.
        ''' </summary>
        Public Function StripSpaceOutOfPayRef(ByRef vobjCompany As VELRERIX.clsCompany) As Boolean


            On Error GoTo ErrHandler

            Dim strPayRef As String

            strPayRef = Replace(vobjCompany.TaxRef, " ", "")

            If vobjCompany.TaxRef <> strPayRef Then
                vobjCompany.TaxRef = strPayRef
                StripSpaceOutOfPayRef = gobjVELRERIX.TorteTecUpdateEntity("Company", vobjCompany)
            End If

            Exit Function

ErrHandler:
            Dim objError As ErrObject
            objError = Err()
            ' Errors raised inside this project carry the source NORSAVEL, and that source is
            ' replaced with the module and function name so the re-raised error points here.
            ' Errors from other components keep their own source.
            If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modFBI.StripSpaceOutOfPayRef"
            objError.Raise(Err.Number, objError.Source, Err.Description)
            objError = Nothing
        End Function
        ''' <summary>
        ''' Builds one line of the form "number location text" from a GovTalk reply. If no error
        ''' number exists under Body/ErrorResponse, all three fields are read from
        ''' GovTalkDetails/GovTalkErrors instead. Otherwise text and location come from the same
        ''' Body/ErrorResponse/Error element.
        ''' </summary>
        Public Function ReturnErrorFromXML(ByVal vstrXML As String) As String

            Dim objIXMLDOMNode As MSXML2.IXMLDOMNode
            ' Reading .Text from a node that selectSingleNode returned as Nothing raises error 91.
            ' The handler treats that error as a missing field and resumes at the next line.
            Const L_NODEDOESNTEXIST_ERR = 91
            Dim vstrErrNum As String
            Dim vstrErrText As String
            Dim vstrErrLocation As String
            Dim objDOM As MSXML2.DOMDocument30
            Dim blnFinishLook As Boolean

            vstrErrNum = ""
            vstrErrText = ""
            vstrErrLocation = ""

            On Error GoTo ErrHandler

            objDOM = New MSXML2.DOMDocument30

            With objDOM
                ' loadXML reports a parse failure through its return value rather than by raising
                ' an error. Malformed input therefore takes the GovTalkErrors branch, every .Text
                ' raises 91, all three fields stay empty, and the result is just two spaces.
                .loadXML(vstrXML)
                objIXMLDOMNode = objDOM.selectSingleNode("/GovTalkMessage/Body/ErrorResponse/Error/Number")
                If objIXMLDOMNode Is Nothing Then
                    blnFinishLook = True
                Else
                    vstrErrNum = objIXMLDOMNode.Text
                End If

                    ' The branch is chosen once, from whether the Body error number was found. A
                    ' later error 91 sets the flag again in the handler, but that does not move
                    ' control into the other branch.
                    If blnFinishLook = True Then
                        objIXMLDOMNode = objDOM.selectSingleNode("/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Text")
                        vstrErrText = objIXMLDOMNode.Text

                        objIXMLDOMNode = objDOM.selectSingleNode("/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Number")
                        vstrErrNum = objIXMLDOMNode.Text

                        objIXMLDOMNode = objDOM.selectSingleNode("/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Location")
                        vstrErrLocation = objIXMLDOMNode.Text
                    Else
                        objIXMLDOMNode = objDOM.selectSingleNode("/GovTalkMessage/Body/ErrorResponse/Error/Text")
                        vstrErrText = objIXMLDOMNode.Text

                        objIXMLDOMNode = objDOM.selectSingleNode("/GovTalkMessage/Body/ErrorResponse/Error/Location")
                        vstrErrLocation = objIXMLDOMNode.Text

                    End If

            End With

            ' Fields are joined with single spaces even when empty. A reply with number 1046, no
            ' location and text Bad data therefore gives "1046  Bad data" with two spaces in the
            ' middle.
            ReturnErrorFromXML = vstrErrNum & " " & vstrErrLocation & " " & vstrErrText

            Exit Function
ErrHandler:
            Dim objError As ErrObject
            objError = Err()
            ' Only error 91 is absorbed here, and Resume Next skips the failing .Text line so that
            ' field keeps its empty starting value. Any other error is re-raised with this
            ' function as its source.
            If Err.Number = L_NODEDOESNTEXIST_ERR Then
                blnFinishLook = True
                Resume Next
            End If
            If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modFBI.ReturnErrorFromXML"
            objError.Raise(Err.Number, objError.Source, Err.Description)
            objError = Nothing
        End Function

        ''' <summary>
        ''' Checks a name against a fixed set of forbidden characters and shows a separate warning
        ''' for each kind found, so "A@B#" produces two warnings rather than stopping at the first.
        ''' A character that appears several times is reported once. Under Option Strict Off the
        ''' Boolean result is converted to this function's String type, so callers receive "True" or
        ''' "False". An empty name returns "True".
        ''' </summary>
        Public Function ValidateCompanyName(ByVal vstrCompanyName As String) As String

            'To validate record you should not include characters in following list| ` @ ! $ £ % ^ _  + = { } [ ] : ; ~ # < > ? ¬ "\"

            On Error GoTo ErrHandler

            Dim tmpValid As Boolean
            tmpValid = True

            ' InStr returns 0 when the character is absent and its 1-based position otherwise, so
            ' any value above 0 means the character is present.
            If InStr(vstrCompanyName, "|") > 0 Then
                DisplayWarningMessage("| is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "`") > 0 Then
                DisplayWarningMessage("` is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "@") > 0 Then
                DisplayWarningMessage("@ is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "!") > 0 Then
                DisplayWarningMessage("! is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "$") > 0 Then
                DisplayWarningMessage("$ is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "£") > 0 Then
                DisplayWarningMessage("£ is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "%") > 0 Then
                DisplayWarningMessage("% is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "^") > 0 Then
                DisplayWarningMessage("^ is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "_") > 0 Then
                DisplayWarningMessage("_ is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "+") > 0 Then
                DisplayWarningMessage("+ is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "=") > 0 Then
                DisplayWarningMessage("= is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "{") > 0 Then
                DisplayWarningMessage("{ is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "}") > 0 Then
                DisplayWarningMessage("} is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "[") > 0 Then
                DisplayWarningMessage("[ is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "]") > 0 Then
                DisplayWarningMessage("] is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, ":") > 0 Then
                DisplayWarningMessage(": is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, ";") > 0 Then
                DisplayWarningMessage("; is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "~") > 0 Then
                DisplayWarningMessage("~ is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "#") > 0 Then
                DisplayWarningMessage("# is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "<") > 0 Then
                DisplayWarningMessage("< is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, ">") > 0 Then
                DisplayWarningMessage("> is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "?") > 0 Then
                DisplayWarningMessage("? is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "¬") > 0 Then
                DisplayWarningMessage("¬ is an invalid character for Company Name.")
                tmpValid = False
            End If
            ' A doubled quote inside a string literal is a single quote character, so this test
            ' checks for and reports the double-quote mark.
            If InStr(vstrCompanyName, """") > 0 Then
                DisplayWarningMessage("""" & " is an invalid character for Company Name.")
                tmpValid = False
            End If
            If InStr(vstrCompanyName, "\") > 0 Then
                DisplayWarningMessage("\" & " is an invalid character for Company Name.")
                tmpValid = False
            End If

            ValidateCompanyName = tmpValid

            Exit Function
ErrHandler:
            Dim objError As ErrObject
            objError = Err()
            If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modFBI.ValidateCompanyName"
            objError.Raise(Err.Number, objError.Source, Err.Description)
            objError = Nothing
        End Function


        ''' <summary>
        ''' Returns True only when the first digit of a ten-character number equals a check value
        ''' computed from the other nine. For example, in 2234567890 the digits 234567890 weighted
        ''' 6,7,8,9,10,5,4,3,2 sum to 264. That gives remainder 0 and difference 11, which is
        ''' reduced by 9 to 2 and matches the leading 2, so the result is True; 1234567890 gives
        ''' False.
        ''' </summary>
        Public Function CheckCharacter(ByVal vlngUTR As Double) As Boolean
            'Calculation test to use CheckCharacter:
            '    Starting with first number> then * with 6 + * 7 + * 8 + *9 +* 10 + *5+ *4+ *3+ *2 
            'Find Quotient then calculate Product by working out Quotient * 11.
            'Then find Difference between the remainder and 11. If Difference is above 9 then take 9 from it.

            On Error GoTo ErrHandler
            Dim intLoop1 As Integer
            Dim intLoop2 As Integer
            Dim intTimes As Integer
            Dim intAnswer As Integer
            Dim intDifference As Integer
            Dim intQuotient As Integer
            Dim intRemainder As Integer

            Dim strNumbers As String
            Dim strNumber As String

            ' The input is a Double, so leading zeros are lost. A value with a fraction or a
            ' different digit count fails this length test and returns False without any
            ' calculation.
            If Len(CStr(vlngUTR)) = 10 Then

                ' Right and Left turn the Double into its digit string: strNumber becomes the
                ' leading check digit and strNumbers the nine digits that are weighted.
                strNumbers = Right(vlngUTR, Len(CStr(vlngUTR)) - 1)
                strNumber = Left(vlngUTR, 1)

                Do Until intLoop1 = 9

                    intLoop1 = intLoop1 + 1
                    ' Mid returns one digit as a String, which Option Strict Off converts to
                    ' Integer for the multiplication.
                    intTimes = Mid(strNumbers, intLoop1, 1)
                    Select Case intLoop1
                        Case 1
                            intLoop2 = 6
                        Case 2
                            intLoop2 = 7
                        Case 3
                            intLoop2 = 8
                        Case 4
                            intLoop2 = 9
                        Case 5
                            intLoop2 = 10
                        Case 6
                            intLoop2 = 5
                        Case 7
                            intLoop2 = 4
                        Case 8
                            intLoop2 = 3
                        Case 9
                            intLoop2 = 2
                    End Select

                    intAnswer = intAnswer + (intTimes * (intLoop2))

                Loop

                ' For a positive sum Int gives the floor, so the remainder lies between 0 and 10
                ' and the difference between 1 and 11. Math.Abs changes nothing in that range, and
                ' the step below turns 10 into 1 and 11 into 2.
                intQuotient = Int(intAnswer / 11)
                intRemainder = Math.Abs(intAnswer - (intQuotient * 11))
                intDifference = Math.Abs(intRemainder - 11)

                If intDifference > 9 Then
                    intDifference = intDifference - 9
                End If
                ' The String digit and the Integer are compared numerically under Option Strict
                ' Off, so "2" equals 2.
                If strNumber = intDifference Then
                    CheckCharacter = True
                Else
                    CheckCharacter = False
                End If
            Else
                CheckCharacter = False
            End If

            Exit Function
ErrHandler:
            Dim objError As ErrObject
            objError = Err()
            If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modFBI.ReturnCheckCharacter"
            objError.Raise(Err.Number, objError.Source, Err.Description)
            objError = Nothing
        End Function

        ''' <summary>
        ''' Accepts only letters, hyphen and apostrophe, stopping at the first character not
        ''' allowed. Each character is uppercased before the lookup because InStr compares
        ''' case-sensitively here and the list holds capitals only. Accented letters are not in the
        ''' list, so they fail. An empty string returns True because the loop never runs.
        ''' </summary>
        Public Function ValidCharSetB(ByVal vstrChar As String) As Boolean
            On Error GoTo ErrHandler

            Dim lngCount As Integer
            Dim strName As String
            ValidCharSetB = True

            Do While Len(vstrChar) <> lngCount
                lngCount = lngCount + 1
                strName = Mid(vstrChar, lngCount, 1)

                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ-'", UCase(strName)) > 0 Then
                    ValidCharSetB = True
                Else
                    ValidCharSetB = False
                    Exit Do
                End If
            Loop

            Exit Function

ErrHandler:
            Dim objError As ErrObject
            objError = Err()
            If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modFBI.ValidCharSetB"
            objError.Raise(Err.Number, objError.Source, Err.Description)
            objError = Nothing
        End Function

        ''' <summary>
        ''' Uses the same scan as ValidCharSetB, with digits, comma, ampersand, slash, brackets,
        ''' full stop and space added to the allowed list. Empty input again returns True.
        ''' </summary>
        Public Function ValidCharSetC(ByVal vstrChar As String) As Boolean

            'See validation tableCharacter set C: a–z, A–Z, 0–9, apostrophe, hyphen, comma, ampersand, full stop, 
            'forward slash, open and closed bracket and space

            On Error GoTo ErrHandler

            Dim lngCount As Integer
            Dim strName As String
            ValidCharSetC = True

            Do While Len(vstrChar) <> lngCount
                lngCount = lngCount + 1
                strName = Mid(vstrChar, lngCount, 1)

                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ-'0123456789,&/(). ", UCase(strName)) > 0 Then
                    ValidCharSetC = True
                Else
                    ValidCharSetC = False
                    Exit Do
                End If
            Loop

            Exit Function

ErrHandler:
            Dim objError As ErrObject
            objError = Err()
            If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modFBI.ValidCharSetC"
            objError.Raise(Err.Number, objError.Source, Err.Description)
            objError = Nothing

        End Function

        ''' <summary>
        ''' Unlike the B and C checks, the character is not uppercased, so the list spells out both
        ''' cases and the lookup stays case-sensitive. The scan stops at the first character not in
        ''' the list, and empty input returns True.
        ''' </summary>
        Public Function ValidCharSetA(ByVal vstrChar As String) As Boolean

            'Character set A: a–z, A–Z, 0–9, space, each of .,-()/=!%&*;<>'+:?

            On Error GoTo ErrHandler

            Dim lngCount As Integer
            Dim strName As String
            ValidCharSetA = True

            Do While Len(vstrChar) <> lngCount
                lngCount = lngCount + 1
                strName = Mid(vstrChar, lngCount, 1)

                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789 .,-()/=!%&*;<>'+:?", strName) > 0 Then
                    ValidCharSetA = True
                Else
                    ValidCharSetA = False
                    Exit Do
                End If
            Loop

            Exit Function

ErrHandler:
            Dim objError As ErrObject
            objError = Err()
            If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modFBI.ValidCharSetA"
            objError.Raise(Err.Number, objError.Source, Err.Description)
            objError = Nothing

        End Function


        ''' <summary>
        ''' Returns True unless a required company field is missing. If the company row is not
        ''' found, it returns True without checking anything. A blank Accounts Office Reference and
        ''' a missing or zero Contractor UTR are tested independently, so both can fail in one call.
        ''' Each failure shows its own message, sets CompanyTab to 1 and calls LoadCompanyFrm.
        ''' </summary>
        Public Function AbortCheckCIS(ByVal vlngPKCompany As Integer) As Boolean
            'indicates whether user should be permitted to run CIS FBI
            On Error GoTo ErrHandler
            Dim strWarningMessage As String
            ' Today is read once so the month calculation below works from a single date.
            Dim dtToDay As Date = Today
            Dim blnContractorUTRCheck As Boolean
            Dim objCompanyExtensions As VELRERIX.clsCompanyExtensions
            Dim objCompanys As VELRERIX.clsCompanys
            Dim intPeriodStartMonth As Integer
            Dim intPeriodEndMonth As Integer

            AbortCheckCIS = True

            objCompanys = New VELRERIX.clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objCompanys) Then
                ' The company is selected by primary key, and only the first item of the returned
                ' collection is examined.
                If Len(objCompanys.Item(1).AccountOfficeRef) = 0 Then
                    strWarningMessage = "You must enter an Accounts Office Reference."
                    DisplayValidationMessage(strWarningMessage)
                    gobjGlobalData.CompanyTab = 1
                    AbortCheckCIS = False
                    LoadCompanyFrm()
                End If

                objCompanyExtensions = New VELRERIX.clsCompanyExtensions
                ' A missing extension row is treated the same as a Contractor UTR of 0, and both
                ' fail the check.
                If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", vlngPKCompany, objCompanyExtensions, "") Then
                    If objCompanyExtensions.Item(1).ContractorUTR = 0 Then
                        blnContractorUTRCheck = False
                    Else
                        blnContractorUTRCheck = True
                    End If
                Else
                    blnContractorUTRCheck = False
                End If

                If blnContractorUTRCheck = False Then
                    strWarningMessage = "You must enter an Contractor UTR."
                    DisplayValidationMessage(strWarningMessage)
                    gobjGlobalData.CompanyTab = 1
                    AbortCheckCIS = False
                    LoadCompanyFrm()
                End If

                ' In monthly CIS mode the current month is shifted so that April becomes 1 and
                ' March becomes 12; January gives 10 and July gives 4. The end value is three
                ' more, so January yields 10 to 13 and December yields 9 to 12.
                If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBICISMonthly Then
                    'determine schemes month start and end
                    intPeriodStartMonth = Month(dtToDay)
                    If intPeriodStartMonth < 4 Then
                        intPeriodStartMonth = intPeriodStartMonth + 9
                    Else
                        intPeriodStartMonth = intPeriodStartMonth - 3
                    End If
                    intPeriodEndMonth = intPeriodStartMonth + 3


                End If



                ' CompanyTab is reset to 0 once the checks finish, including after any
                ' LoadCompanyFrm call above that ran while it was set to 1.
                gobjGlobalData.CompanyTab = 0
            End If


            Exit Function

ErrHandler:
            Dim objError As ErrObject
            objError = Err()
            If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modFBI.AbortCheckCIS"
            objError.Raise(Err.Number, objError.Source, Err.Description)
            objError = Nothing

        End Function

    End Module
