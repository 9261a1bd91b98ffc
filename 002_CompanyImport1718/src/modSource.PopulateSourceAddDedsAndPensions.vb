' Reads two CSV exports from a company's source folder, AdditionDeduction.csv and Pension.csv,
' into caller-supplied collections with one object per data row. Both functions follow the same
' path: build the folder path, open the file, skip the header line, then split each row on commas
' and assign the pieces to properties by column position. A double-quoted field may contain
' commas. On any error the open stream is closed and the error is re-raised to the caller with
' this module's routine name as its source.
Imports VB = Microsoft.VisualBasic

Imports Scripting
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports CompanyImport1718.modCheckRun
Imports CompanyImport1718.clsCheckRun

Imports CompanyImport1718.modFunctions
Imports CompanyImport1718.modMain

Imports QuarterlyPensionImports
Imports CompanyImport1718.modGlobal

Partial Module modSource
    
    ''' <summary>
    ''' Returns True once every data row has been appended to rcolSourceAdditionDeductions. Failures
    ''' are re-raised through the handler rather than returned as False.
    ''' </summary>
    Public Function PopulateSourceAdditionDeductions(ByVal vstrSourceDirectory As String,
                                                     ByVal vstrCompanyName As String,
                                                     ByRef rcolSourceAdditionDeductions As clsSourceAddDeds) As Boolean
        On Error GoTo ERROR_HANDLER

        Dim fsoFileSystem As FileSystemObject
        Dim tsSource As TextStream

        Dim strSource As String

        Dim blnFirstLine As Boolean

        Dim strData As String
        Dim strDataBit As String
        Dim strNextChar As String
        Dim intColPos As Integer
        Dim intCOLID As Integer

        Dim objSourceAdditionDeduction As clsSourceAddDed

        ' No separator is inserted between the directory and the company name, so
        ' vstrSourceDirectory must already end with one; the file is then looked for inside the
        ' company-named folder.
        strSource = vstrSourceDirectory & vstrCompanyName

        ' An existing collection is appended to, not cleared, so calling twice with the same
        ' collection duplicates rows.
        If rcolSourceAdditionDeductions Is Nothing Then
            rcolSourceAdditionDeductions = New clsSourceAddDeds
        End If

        fsoFileSystem = New FileSystemObjectClass
        With fsoFileSystem
            ' The third argument True makes OpenTextFile create a missing file. An absent file
            ' therefore becomes an empty one, the loop never runs, and the function returns True
            ' with no rows added.
            tsSource = .OpenTextFile(strSource & "\AdditionDeduction.csv", IOMode.ForReading, True)
            With tsSource
                blnFirstLine = True

                Do While Not .AtEndOfStream
                    ' The first line is treated as a header and discarded. A file holding only a
                    ' header exits the loop without adding anything.
                    If blnFirstLine Then
                        blnFirstLine = False

                        strData = .ReadLine

                        If Not .AtEndOfStream Then
                            strData = .ReadLine
                        Else
                            Exit Do
                        End If
                    Else
                        strData = .ReadLine
                    End If


                    ' The object is added before its columns are parsed, so a blank line still
                    ' yields a row with empty fields. If parsing fails part-way, a partly filled
                    ' row is left in the collection.
                    objSourceAdditionDeduction = rcolSourceAdditionDeductions.Add("")
                    With objSourceAdditionDeduction
                        ' Columns are mapped purely by position; header names are never checked.
                        ' When a row has fewer than 20 fields, strData becomes empty and the
                        ' remaining properties get "". Fields beyond the 20th are ignored.
                        For intCOLID = 1 To 20
                            strDataBit = ""
                            strNextChar = Left(strData, 1)
                            ' intColPos ends up as the position of the delimiter after the current
                            ' field. The trimming step after the Select uses it to cut the field
                            ' off strData.
                            intColPos = InStr(1, strData, ",")

                            If intColPos > 0 Then
                                strDataBit = Left(strData, intColPos - 1)
                            Else
                                strDataBit = strData
                            End If

                            ' For a quoted field the first comma may lie inside the quotes. Given
                            ' the remainder "Car, company",Y the comma is at 5, but the closing
                            ' quote is found at 14. The bit becomes the first 14 characters,
                            ' intColPos becomes 15, and stripping quotes leaves Car, company.
                            If strNextChar = """" Then
                                ' With no comma left this is the last field, so only the quotes
                                ' are stripped from the whole remainder.
                                If intColPos = 0 Then
                                Else
                                    ' The search starts at 2 to skip the opening quote. Adding 1
                                    ' assumes a comma immediately follows the closing quote. If no
                                    ' closing quote exists, intColPos stays 0, the bit keeps the
                                    ' text up to the first comma, and the rest of the line is
                                    ' dropped.
                                    intColPos = InStr(2, strData, """")
                                    If intColPos > 0 Then
                                        strDataBit = Left(strData, intColPos)
                                        intColPos = intColPos + 1
                                    End If
                                End If

                                strDataBit = Replace(strDataBit, """", "")
                            End If

                            strDataBit = Trim(strDataBit)

                            Select Case intCOLID
                                Case 1
                                    ' A non-numeric or blank key is logged and PKAdditionDeduction
                                    ' is left at its default. The row is still kept and parsing
                                    ' continues.
                                    If IsNumeric(strDataBit) Then
                                        .PKAdditionDeduction = CInt(strDataBit)
                                    Else
                                        WriteToFile(vbNewLine & "* \AdditionDeduction.csv contains No Primary Key." & vbNewLine &
                                                    "Records will not be linked to Employee Addition Deduction.", False, "")
                                    End If
                                Case 2
                                    .Description = strDataBit
                                Case 3
                                    .ShortDesc = strDataBit
                                Case 4
                                    .Addition = strDataBit
                                Case 5
                                    .Tax = strDataBit
                                Case 6
                                    .NIC = strDataBit
                                Case 7
                                    .Pension = strDataBit
                                Case 8
                                    .Holiday = strDataBit
                                Case 9
                                    .Grossup = strDataBit
                                Case 10
                                    .Multiplier = strDataBit
                                Case 11
                                    .OptionalRate = strDataBit
                                Case 12
                                    .ReducingBalance = strDataBit
                                Case 13
                                    .CarryForwardDeficit = strDataBit
                                Case 14
                                    .PayslipPriority = strDataBit
                                Case 15
                                    .BACSDeduction = strDataBit
                                Case 16
                                    .HolidayCredits = strDataBit
                                Case 17
                                    .HolidayPay = strDataBit
                                Case 18
                                    .AttachableEarnings = strDataBit
                                Case 19
                                    .Var = strDataBit
                                Case 20
                                    .QE = strDataBit
                            End Select

                            ' Skipping one past the delimiter moves to the next field. With no
                            ' delimiter the line is exhausted and later columns read as empty.
                            If intColPos > 0 Then
                                strData = Mid(strData, intColPos + 1)
                            Else
                                strData = ""
                            End If
                        Next intCOLID
                    End With
                Loop
            End With
        End With

        ' The stream is closed only on the success path here; the handler closes it on failure.
        tsSource.Close()
        tsSource = Nothing

        PopulateSourceAdditionDeductions = True
        Exit Function

ERROR_HANDLER:

        ' tsSource is Nothing if the error occurred before the file was opened, so it is only
        ' closed when set.
        If Not tsSource Is Nothing Then
            tsSource.Close()
            tsSource = Nothing
        End If

        With Err
            ' The source is relabelled only when it is the application's default title, so a more
            ' specific source set by a deeper routine is preserved.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modSource.PopulateSourceAdditionDeductions"
            End If

            ' Re-raising passes the original number and description to the caller.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Follows the same steps as PopulateSourceAdditionDeductions, but reads Pension.csv into
    ''' rcolSourcePensions with 27 positional columns. It returns True on success or re-raises on
    ''' failure.
    ''' </summary>
    Public Function PopulateSourcePensions(ByVal vstrSourceDirectory As String,
                                           ByVal vstrCompanyName As String,
                                           ByRef rcolSourcePensions As clsSourcePensions) As Boolean
        On Error GoTo ERROR_HANDLER

        Dim fsoFileSystem As FileSystemObject
        Dim tsSource As TextStream

        Dim strSource As String

        Dim blnFirstLine As Boolean

        Dim strData As String
        Dim strDataBit As String
        Dim strNextChar As String
        Dim intColPos As Integer
        Dim intCOLID As Integer

        Dim objSourcePension As clsSourcePension

        strSource = vstrSourceDirectory & vstrCompanyName

        If rcolSourcePensions Is Nothing Then
            rcolSourcePensions = New clsSourcePensions
        End If

        fsoFileSystem = New FileSystemObjectClass
        With fsoFileSystem
            ' A missing Pension.csv is created empty, which gives True with no rows added.
            tsSource = .OpenTextFile(strSource & "\Pension.csv", IOMode.ForReading, True)
            With tsSource
                blnFirstLine = True

                Do While Not .AtEndOfStream
                    If blnFirstLine Then
                        blnFirstLine = False

                        strData = .ReadLine

                        If Not .AtEndOfStream Then
                            strData = .ReadLine
                        Else
                            Exit Do
                        End If
                    Else
                        strData = .ReadLine
                    End If


                    ' The row is added before parsing, so a failure in any column leaves a partly
                    ' filled pension in the collection.
                    objSourcePension = rcolSourcePensions.Add("")
                    With objSourcePension
                        ' With a row shorter than 27 fields, the trailing properties are set to
                        ' "". Extra fields are ignored.
                        For intCOLID = 1 To 27
                            strDataBit = ""
                            strNextChar = Left(strData, 1)
                            intColPos = InStr(1, strData, ",")

                            If intColPos > 0 Then
                                strDataBit = Left(strData, intColPos - 1)
                            Else
                                strDataBit = strData
                            End If

                            If strNextChar = """" Then
                                If intColPos = 0 Then
                                Else
                                    ' The quoted-field rule is the same as for additions and
                                    ' deductions: the closing quote ends the field and the
                                    ' following character is taken as its delimiter.
                                    intColPos = InStr(2, strData, """")
                                    If intColPos > 0 Then
                                        strDataBit = Left(strData, intColPos)
                                        intColPos = intColPos + 1
                                    End If
                                End If

                                strDataBit = Replace(strDataBit, """", "")
                            End If

                            strDataBit = Trim(strDataBit)

                            Select Case intCOLID
                                Case 1
                                    ' Unlike the addition/deduction key, this value is converted
                                    ' without checking. A blank or non-numeric first column raises
                                    ' an error, which aborts the whole file through the handler;
                                    ' rows already read stay in the collection.
                                    .PKPensionFund = CInt(strDataBit)
                                Case 2
                                    .PensionFundName = strDataBit
                                Case 3
                                    .SchemeRef = strDataBit
                                Case 4
                                    .SCONCOMP = strDataBit
                                Case 5
                                    .SCONCOMPSuffix = strDataBit
                                Case 6
                                    .SCONCOMPSchemeType = strDataBit
                                Case 7
                                    .SCONCOSR = strDataBit
                                Case 8
                                    .SCONCOSRSuffix = strDataBit
                                Case 9
                                    .SCONCOSRSchemeType = strDataBit
                                Case 10
                                    .IRAPP = strDataBit
                                Case 11
                                    .ECONSCONSelection = strDataBit
                                Case 12
                                    .GrossLessBasicRateTax = strDataBit
                                Case 13
                                    .Holiday = strDataBit
                                Case 14
                                    .DefaultAEPension = strDataBit
                                Case 15
                                    .QualifyingScheme = strDataBit
                                Case 16
                                    .Beneficiary = strDataBit
                                Case 17
                                    .AEPensionType = strDataBit
                                Case 18
                                    .SalaryExchange = strDataBit
                                Case 19
                                    .ErNICReinvestment = strDataBit
                                Case 20
                                    .MaxContribution = strDataBit
                                Case 21
                                    .MaximumContribution = strDataBit
                                Case 22
                                    .EmployeeCalcBetweenAELowerAndUpper = strDataBit
                                Case 23
                                    .ErCalcBetweenAELowerAndUpper = strDataBit
                                Case 24
                                    .EePercentage = strDataBit
                                Case 25
                                    .ErPercentage = strDataBit
                                Case 26
                                    .AEGroup = strDataBit
                                Case 27
                                    .PaymentSource = strDataBit
                            End Select

                            ' The remainder after the delimiter becomes the next field's input.
                            ' When no delimiter is left, strData is cleared.
                            If intColPos > 0 Then
                                strData = Mid(strData, intColPos + 1)
                            Else
                                strData = ""
                            End If
                        Next intCOLID


                    End With
                Loop
            End With
        End With

        tsSource.Close()
        tsSource = Nothing

        PopulateSourcePensions = True
        Exit Function

ERROR_HANDLER:

        ' The stream is closed before re-raising, so the file is not left open when the caller
        ' handles the error.
        If Not tsSource Is Nothing Then
            tsSource.Close()
            tsSource = Nothing
        End If

        With Err
            ' The source is replaced only when it still names the application itself.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modSource.PopulateSourcePensions"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


End Module
