Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

Partial Module modReports
    ''' <summary>
    ''' Always returns True unless the first Air 2 Web run fails. Every other format ignores what
    ''' its build calls return. Errors are not returned as False; they are raised again to the
    ''' caller from ErrorHandler.
    ''' </summary>
    Private Function PrepareBacsFile(ByVal vlngBACSFormat As String, ByVal vrstSubReportData As ADODB.Recordset) As Boolean


        'Purpose : Prepares a flat file to be sent to the bank via BACS transmission
        '
        'Inputs  : vlngBACSFormat       The required BACS format from the qgBACSFormatEnum
        '          mrstReportData       adodb recordset of payslip (such as master file data)
        '          vrstSubReportData    adodb recordset of subreport data (such as pay parameters)

        Dim vblnTemp As Boolean
        Dim vblnIsBACSFile As Boolean
        Dim vstrMessage As String = ""
        Dim vdblTotalPayment As Double
        Dim vintNumberOfCredits As Integer
        Dim vstrHeader_1 As String
        Dim vstrHeader_2 As String
        Dim vstrHSCode As String = ""
        Dim vstrCompanyCode As String
        Dim vstrNarrative As String
        Dim vintCounter As Integer
        Dim vintNoOfPayslips As Integer
        Dim vdblTotalValue As Double
        Dim vblnIsCreditLine As Boolean
        Dim vblnLloydsCanada As Boolean
        Dim vstrServiceUser As String = ""
        Dim vstrTotal As String
        Dim vstrFileName As String
        Dim vstrNumber As String

        vintNoOfPayslips = 0
        vdblTotalPayment = 0
        vstrCompanyCode = ""
        vstrNarrative = ""

        On Error GoTo ErrorHandler

        vblnIsBACSFile = True

        On Error GoTo ErrorHandler


        ' The bank file is written under FilePath, so the folder must exist before any build call
        ' opens the file. CreateDirectory also creates any missing parent folders.
        If Not System.IO.Directory.Exists(gobjGlobalData.FilePath) Then
            System.IO.Directory.CreateDirectory(gobjGlobalData.FilePath)
        End If

        ' vlngBACSFormat is a String, so under Option Strict Off it is converted to a number for
        ' each Case. Text that is not numeric raises an error, which goes to ErrorHandler. Case 0
        ' and any unlisted value write nothing and still return True.
        Select Case vlngBACSFormat

            Case 0
                'INFORMATION
            Case 1
                ' Only report 24 writes a NatWest file; for any other report nothing is written
                ' and True is still returned.
                If gObjReportValues.ReportId = 24 Then
                    ' NATWEST
                    vblnIsCreditLine = False
                    BuildBACSFile(modEnums.qgBACSFormatEnum.qgNatwestNew, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                    vblnIsCreditLine = True

                    'Build list of employees transferred to the prime account
                    BuildBACSFile(modEnums.qgBACSFormatEnum.qgNatwestNew, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                End If

            Case 2
                ' CLYDESDALE/YORKSHIRE
                'Build list of employees transferred to the third party
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgClydesdale, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgClydesdale, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 3
                'GIRO
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgGiro, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgGiro, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 4
                'HSBC
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgHSBC, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgHSBC, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 5
                'Unity Trust
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgUnity, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgUnity, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            ' This format and case 18 make a single run over the payslip data, with no prime
            ' account lines.
            Case 12
                'Nat West
                vblnIsCreditLine = False
                BuildAutoPayFile(modEnums.qgBACSFormatEnum.qgNatWest, mrstReportData, vblnIsCreditLine)

            Case 6
                'HOBS
                vblnIsCreditLine = False
                vblnLloydsCanada = False
                ' Build list of employees transferred to the third party
                BuildHobsFile(modEnums.qgBACSFormatEnum.qgHOBS, mrstReportData, vblnTemp, vblnIsCreditLine, vblnLloydsCanada, vdblTotalValue, vintCounter, vstrHSCode, vstrServiceUser)
                vblnIsCreditLine = True
                vblnLloydsCanada = True
                ' Build list of employees transferred to the prime account
                BuildHobsFile(modEnums.qgBACSFormatEnum.qgHOBS, vrstSubReportData, vblnTemp, vblnIsCreditLine, vblnLloydsCanada, vdblTotalValue, vintCounter, vstrHSCode, vstrServiceUser)

            Case 16
                'NAT WEST Rendezvous
                vblnIsCreditLine = False
                'Build list of employees transferred to the third party
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgNatWestRendezvous, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                'Build list of employees transferred to the prime account
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgNatWestRendezvous, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 8
                'TWO (gives different credit lines)
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgTwo, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgTwo, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 7
                'HEXAGON
                'Calculate total debits
                Call TotalDebitsForHexagon(mrstReportData, vrstSubReportData, vdblTotalValue, vintCounter)

                vblnIsCreditLine = False
                'Build list of employees transferred to the third party
                BuildHexagonFile(modEnums.qgBACSFormatEnum.qgHexagon, mrstReportData, vblnTemp, vblnIsCreditLine, vdblTotalValue, vintCounter)
                vblnIsCreditLine = True
                'Build list of employees transferred to the prime account
                BuildHexagonFile(modEnums.qgBACSFormatEnum.qgHexagon, vrstSubReportData, vblnTemp, vblnIsCreditLine, vdblTotalValue, vintCounter)

            Case 10
                'INTEGER
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgInteger, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                'Build list of employees transferred to the prime account
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgInteger, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 24
                'INTEGER
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgInteger2, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgInteger2, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 18
                'INTEGER
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgIntegerHR, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 11
                'ROYLINE
                vblnIsCreditLine = False
                BuildRoyLineFile(modEnums.qgBACSFormatEnum.qgRoyLine, mrstReportData, vblnTemp, vblnIsCreditLine)
                vblnIsCreditLine = True
                BuildRoyLineFile(modEnums.qgBACSFormatEnum.qgRoyLine, vrstSubReportData, vblnTemp, vblnIsCreditLine)

            Case 9
                'BIFFL
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgBifl, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                'Build list of employees transferred to the prime account
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgBifl, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 13
                'FS DAS
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgFSDas, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                'Build list of employees transferred to the prime account
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgFSDAS, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 14
                'CHEETAH
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgCheetah, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgCheetah, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 15
                'APACS18
                vblnIsCreditLine = False
                vblnLloydsCanada = False
                ' Build list of employees transferred to the third party
                BuildApacs18File(modEnums.qgBACSFormatEnum.qgApacs18, mrstReportData, vblnTemp, vblnIsCreditLine, vblnLloydsCanada, vdblTotalValue, vintCounter, vstrHSCode, vstrServiceUser)
                vblnIsCreditLine = True
                vblnLloydsCanada = True
                ' Build list of employees transferred to the prime account
                BuildApacs18File(modEnums.qgBACSFormatEnum.qgApacs18, vrstSubReportData, vblnTemp, vblnIsCreditLine, vblnLloydsCanada, vdblTotalValue, vintCounter, vstrHSCode, vstrServiceUser)

            Case 17
                'BIFFL HR
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgBiflHR, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgBiflHR, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 19
                'Bank of Scotland
                vblnIsCreditLine = False
                ' The second run does not pass vstrServiceUser or vstrHSCode, so the contra line
                ' uses the values left by this first run.
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgBankOfScotland, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage, vdblTotalValue, vintNumberOfCredits, vstrServiceUser, vstrHSCode)
                vblnIsCreditLine = True
                'Build list of employees transferred to the prime account
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgBankOfScotland, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage, vdblTotalValue, vintNumberOfCredits)


                ' The contra and total lines are appended only after both runs, so they follow
                ' every credit line. FreeFile is taken once here; the number can be reused because
                ' the file is closed after each line.
                mlngFreefile = FileSystem.FreeFile()

                vstrFileName = gobjGlobalData.FilePath & gobjGlobalData.FileName
                ' Amount in pence, padded to 11 digits: 1234.5 gives "1234.50", then "123450",
                ' then "00000123450". Right keeps only the last 11 characters, so a total of
                ' 1,000,000,000.00 or more loses its leading digits.
                vstrTotal = VB.Format(vdblTotalValue, "0.00")
                vstrTotal = VB.Replace(vstrTotal, ".", "")
                vstrTotal = VB.Right("00000000000" & vstrTotal, 11)
                FileSystem.FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName.Replace("/", ""), OpenMode.Append)
                'printing details to the file
                vstrHeader_1 = vstrServiceUser & vstrHSCode & "099" & vstrServiceUser _
                    & vstrHSCode & "0000" & vstrTotal _
                    & VB.Left(gobjGlobalData.CurrentCompany.RemittersNarrative & VB.Space(18), 18) & VB.Left("CONTRA" _
                    & VB.Space(36), 36)
                FileSystem.PrintLine(mlngFreefile, vstrHeader_1)
                FileSystem.FileClose(mlngFreefile)

                FileSystem.FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName.Replace("/", ""), OpenMode.Append)
                ' Widens the 11-digit total to 13 characters, e.g. "0000000123450".
                vstrTotal = VB.Right("0000000000000" & vstrTotal, 13)
                ' Credit count in 7 digits: 42 gives "0000042".
                vstrNumber = VB.Right("0000000" & vintNumberOfCredits, 7)
                ' The same total fills both amount fields. With 1234.50 and 42 credits the line is
                ' "UTL1" & "0000000123450" & "0000000123450" & "0000001" & "0000042".
                vstrHeader_2 = "UTL1" & vstrTotal & vstrTotal & "0000001" _
                    & vstrNumber
                FileSystem.PrintLine(mlngFreefile, vstrHeader_2)
                FileSystem.FileClose(mlngFreefile)
            Case 20
                'ASDA
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgAsda, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                'Build list of employees transferred to the prime account
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgAsda, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 21
                'Air 2 Web
                vblnIsCreditLine = False
                If Not BuildBACSFile(modEnums.qgBACSFormatEnum.qgAir2Web, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage) Then
                    vblnIsBACSFile = False
                    If vstrMessage.Length > 0 Then
                        modGeneric.DisplayValidationMessage(vstrMessage)
                    End If
                Else
                    vblnIsCreditLine = True
                    If Not BuildBACSFile(modEnums.qgBACSFormatEnum.qgAir2Web, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage) Then
                        If vstrMessage.Length > 0 Then
                            modGeneric.DisplayValidationMessage(vstrMessage)
                        End If
                    End If
                End If

            Case 22
                'FDM
                vblnIsCreditLine = False
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgFdm, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                vblnIsCreditLine = True
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgFdm, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)

            Case 23
                ' Abbey National bank
                If gObjReportValues.ReportId = 24 Then
                    vblnIsCreditLine = False
                    BuildBACSFile(modEnums.qgBACSFormatEnum.qgAbbeyNatBank, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                    vblnIsCreditLine = True
                    BuildBACSFile(modEnums.qgBACSFormatEnum.qgAbbeyNatBank, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage)
                End If

            Case 25
                'Lloyds COL
                vblnIsCreditLine = False
                vblnLloydsCanada = False
                ' Build list of employees transferred to the third party

                BuildBACSFile(modEnums.qgBACSFormatEnum.qgLloydsCOL, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage, vdblTotalValue, vintNumberOfCredits, vstrServiceUser, vstrHSCode)
                vblnIsCreditLine = True
                vblnLloydsCanada = False
                ' Build list of employees transferred to the prime account
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgLloydsCOL, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage, vdblTotalValue, vintNumberOfCredits, vstrServiceUser, vstrHSCode)

                ' Same contra and total layout as Bank of Scotland. The only difference is the
                ' contra text: the company name in 18 characters and "CONTRA" in 18, instead of
                ' the remitter's narrative and "CONTRA" in 36.
                mlngFreefile = FileSystem.FreeFile()

                vstrFileName = gobjGlobalData.FilePath & gobjGlobalData.FileName
                vstrTotal = VB.Format(vdblTotalValue, "0.00")
                vstrTotal = VB.Replace(vstrTotal, ".", "")
                vstrTotal = VB.Right("00000000000" & vstrTotal, 11)
                FileSystem.FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName.Replace("/", ""), OpenMode.Append)
                'printing details to the file
                vstrHeader_1 = vstrServiceUser & vstrHSCode & "099" & vstrServiceUser _
                    & vstrHSCode & "0000" & vstrTotal _
                    & VB.Left(VB.Left(gobjGlobalData.CurrentCompany.CompanyName & VB.Space(18), 18) & VB.Space(18), 18) & VB.Left("CONTRA" _
                    & VB.Space(18), 18)
                FileSystem.PrintLine(mlngFreefile, vstrHeader_1)
                FileSystem.FileClose(mlngFreefile)

                FileSystem.FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName.Replace("/", ""), OpenMode.Append)
                vstrTotal = VB.Right("0000000000000" & vstrTotal, 13)
                vstrNumber = VB.Right("0000000" & vintNumberOfCredits, 7)
                vstrHeader_2 = "UTL1" & vstrTotal & vstrTotal & "0000001" _
                    & vstrNumber
                FileSystem.PrintLine(mlngFreefile, vstrHeader_2)
                FileSystem.FileClose(mlngFreefile)
            Case 28
                ' Have set vblnLloydsCanada as False as both Lloyds Canada and this file are Lloyds Metavanté formatted
                mlngFreefile = FileSystem.FreeFile()
                vblnIsCreditLine = False
                vblnLloydsCanada = False
                ' Build list of employees transferred to the third party
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgLloydsCommercialBankingOnline, mrstReportData, vblnTemp, vblnIsCreditLine, vstrMessage, vdblTotalValue, vintNumberOfCredits, vstrServiceUser, vstrHSCode)
                vblnIsCreditLine = True
                vblnLloydsCanada = False
                ' Build list of employees transferred to the prime account
                BuildBACSFile(modEnums.qgBACSFormatEnum.qgLloydsCommercialBankingOnline, vrstSubReportData, vblnTemp, vblnIsCreditLine, vstrMessage, vdblTotalValue, vintNumberOfCredits, vstrServiceUser, vstrHSCode)
                FileSystem.FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName.Replace("/", ""), OpenMode.Append)
                'Print the footer row
                vstrHeader_2 = "T"
                FileSystem.PrintLine(mlngFreefile, vstrHeader_2)
                FileSystem.FileClose(mlngFreefile)

            Case 26
                'SANTANDER CONNECT 

                '1st Run Credit lines into file when Debit lines is false
                BuildSantanderConnect(modEnums.qgBACSFormatEnum.qgSantanderConnect, mrstReportData, True, False, False, vintNoOfPayslips, vdblTotalPayment)

                '2nd Run first SPB1 line and then Debit line into file when Debit line is true. Do not write credit lines
                BuildSantanderConnect(modEnums.qgBACSFormatEnum.qgSantanderConnect, vrstSubReportData, False, True, False, vintNoOfPayslips, vdblTotalPayment)


            Case 27
                'SEB Bankgiro 

                '1st Run Credit lines into file when Debit lines is false
                BuildSEB(modEnums.qgBACSFormatEnum.qgSEB, mrstReportData, True, False, False, vintNoOfPayslips, vdblTotalPayment)

                '2nd Run Debit line into file when Debit line is true. Do not write credit lines
                BuildSEB(modEnums.qgBACSFormatEnum.qgSEB, vrstSubReportData, False, True, True, vintNoOfPayslips, vdblTotalPayment)
        End Select

        ' Without this Return, control would fall through into ErrorHandler and call Raise on an
        ' empty Err.
        Return vblnIsBACSFile


ErrorHandler:
        With Err
            ' The source is renamed only for errors raised in this assembly. Errors from ADODB or
            ' the file system keep their own source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.PrepareBacsFile"
            End If
            ' Passes the error on to the caller, which gets no return value and must handle the
            ' failure itself.
            .Raise(.Number, .Source, .Description)
        End With


        Exit Function
    End Function
End Module
