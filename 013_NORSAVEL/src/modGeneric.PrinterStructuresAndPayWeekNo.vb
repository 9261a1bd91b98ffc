Option Explicit On

Imports ADODB
Imports GalneRen
Imports GalneRen.Generic
Imports VELRERIX
Imports BRASAVEL
Imports DORVAVO.Datasets.Extended
Imports System.Runtime.InteropServices
Imports System.Security
Imports NORSAVEL.BackupAndRestore
Imports Microsoft.Office.Interop
Imports System.Security.Permissions
Imports System.Text.RegularExpressions

Partial Module modGeneric

#Region "Structures"

    ''' <summary>
    ''' Field order and types set the memory layout when marshalled, so do not reorder or resize
    ''' fields.
    ''' </summary>
    Structure PRINTER_INFO_5
        Dim pPrinterName As String
        Dim pPortName As String
        Dim Attributes As Int32
        Dim DeviceNotSelectedTimeout As Int32
        Dim TransmissionRetryTimeout As Int32
    End Structure

    ''' <summary>
    ''' The order follows the Win32 PRINTER_INFO_2 layout. DEVMODE and SECURITY_DESCRIPTOR are
    ''' embedded by value here.
    ''' </summary>
    Structure PRINTER_INFO_2

        Public pServerName As String
        Public pPrinterName As String
        Public pShareName As String
        Public pPortName As String
        Public pDriverName As String
        Public pComment As String
        Public pLocation As String
        Public pDevMode As DEVMODE
        Public pSepFile As String
        Public pPrintProcessor As String
        Public pDatatype As String
        Public pParameters As String
        Public pSecurityDescriptor As SECURITY_DESCRIPTOR
        Public Attributes As Int32
        Public Priority As Int32
        Public DefaultPriority As Int32
        Public StartTime As Int32
        Public UntilTime As Int32
        Public Status As Int32
        Public cJobs As Int32
        Public AveragePPM As Int32
    End Structure

    Structure PRINTER_DEFAULTS
        Dim pDatatype As Int32
        Dim pDevMode As Int32
        Dim DesiredAccess As Int32
    End Structure

    Structure DEVMODE
        ''' <summary>
        ''' Fixed at 32 characters so the following fields keep their offsets.
        ''' </summary>
        <VBFixedString(32), MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> Public dmDeviceName() As Char
        Public dmSpecVersion As Short
        Public dmDriverVersion As Short
        Public dmSize As Short
        Public dmDriverExtra As Short
        Public dmFields As Int32

        Public dmOrientation As Short
        Public dmPaperSize As Short
        Public dmPaperLength As Short
        Public dmPaperWidth As Short
        Public dmScale As Short
        Public dmCopies As Short
        Public dmDefaultSource As Short
        Public dmPrintQuality As Short
        Public dmColor As Short
        Public dmDuplex As Short
        Public dmYResolution As Short
        Public dmTTOption As Short
        Public dmCollate As Short
        ''' <summary>
        ''' Fixed at 32 characters so the fields after the form name keep their offsets.
        ''' </summary>
        <VBFixedString(32), MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> Public dmFormName() As Char
        Public dmLogPixels As Short
        Public dmBitsPerPel As Int32
        Public dmPelsWidth As Int32
        Public dmPelsHeight As Int32
        Public dmDisplayFlags As Int32
        Public dmDisplayFrequency As Int32
        Public dmICMMethod As Int32
        Public dmICMIntent As Int32
        Public dmMediaType As Int32
        Public dmDitherType As Int32
        Public dmReserved1 As Int32
        Public dmReserved2 As Int32
    End Structure

    Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Int32
        Dim dwMajorVersion As Int32
        Dim dwMinorVersion As Int32
        Dim dwBuildNumber As Int32
        Dim dwPlatformId As Int32
        ''' <summary>
        ''' Fixed at 128 characters, the size of the native CSD version buffer.
        ''' </summary>
        <VBFixedString(128), MarshalAs(UnmanagedType.ByValArray, SizeConst:=128)> Public szCSDVersion() As Char
    End Structure

    Private Structure PROCESS_INFORMATION
        Dim hProcess As Int32
        Dim hThread As Int32
        Dim dwProcessID As Int32
        Dim dwThreadID As Int32
    End Structure

    Private Structure SECURITY_ATTRIBUTES
        Dim nLength As Int32
        Dim lpSecurityDescriptor As Int32
        Dim bInheritHandle As Int32
    End Structure

    Private Structure STARTUPINFO
        Dim cb As Int32
        Dim lpReserved As Int32
        Dim lpDesktop As Int32
        Dim lpTitle As Int32
        Dim dwX As Int32
        Dim dwY As Int32
        Dim dwXSize As Int32
        Dim dwYSize As Int32
        Dim dwXCountChars As Int32
        Dim dwYCountChars As Int32
        Dim dwFillAttribute As Int32
        Dim dwFlags As Int32
        Dim wShowWindow As Short
        Dim cbReserved2 As Short
        Dim lpReserved2 As Int32
        Dim hStdInput As Int32
        Dim hStdOutput As Int32
        Dim hStdError As Int32
    End Structure

#End Region

#Region "Enum"

    ' a security descriptor.
    ' A security descriptor contains the security information for an object.

    Structure SECURITY_DESCRIPTOR
        Public Revision As Byte
        Dim Sbz1 As Byte
        Dim Control As Int32
        Dim Owner As Int32
        Dim Group As Int32
        Dim Sacl As ACL
        Dim Dacl As ACL
    End Structure

    ' An ACL is the structure that contains a list of Access Control Entries (ACEs).
    ' Each ACE contains the access rights and a reference to all the SIDs that could
    ' invoke these rights.
    ' Several ACEs that pertain to all the users defined in the system are combined together
    ' to form the Access Control List (ACL), which defines the system of data protection
    ' AclRevision is used to specify the revision level of the ACL. The Windows NT version currently
    ' in use uses ACL_REVISION as its AclRevision value.

    Structure ACL
        Public AclRevision As Byte
        Dim Sbz1 As Byte
        Dim AclSize As Short
        Dim AceCount As Short
        Dim Sbz2 As Short
    End Structure

#End Region

#Region "Payroll Functions"

    ''' <summary>
    ''' The code is returned through the ByRef argument. The result is True on success, and any
    ''' error is raised again rather than returned as False.
    ''' </summary>
    Public Function ReturnPayFreqAbriviationFromEnum(ByVal vlngEnumPayFrequency As Integer, ByRef rstrPayFrequencyAbriviation As String) As Boolean

        On Error GoTo ErrLabel

        Select Case vlngEnumPayFrequency

            Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly

                rstrPayFrequencyAbriviation = "W"

            Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly

                rstrPayFrequencyAbriviation = "T"

            Case GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly

                rstrPayFrequencyAbriviation = "F"

            ' Every value other than the three listed, including out-of-range ones, maps to "M".
            Case Else

                rstrPayFrequencyAbriviation = "M"

        End Select

        ReturnPayFreqAbriviationFromEnum = True

        Exit Function

ErrLabel:
        With Err()
            ' The source is renamed only when the error came from this assembly, so sources from
            ' other assemblies pass through.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modGeneric.ReturnPayFreqAbriviationFromEnum"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function ReturnTwoWeeklyPayWeekNoFromDate(ByVal vdtmDate As Date, vlngPKCompany As Integer) As Integer

        Dim objclsCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim mlngPayWeekNo As Integer
        Dim lobjclsCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek

        On Error GoTo ErrLabel

        objclsCompanyTwoWeeks = New clsCompanyTwoWeeks
        lobjclsCompanyTwoWeek = New VELRERIX.clsCompanyTwoWeek

        ' Get all the weeks for the company.
        mlngPayWeekNo = 0

        If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(vlngPKCompany, objclsCompanyTwoWeeks) = True Then

            ' Loop for all the weeks and deterine the pay week no for the required date.
            For Each lobjclsCompanyTwoWeek In objclsCompanyTwoWeeks.CollectionObj

                ' Both ends of the range are inclusive, and the first week that contains the date
                ' wins. This makes the collection order decide overlaps.
                If vdtmDate >= lobjclsCompanyTwoWeek.WeekStartDate And vdtmDate <= lobjclsCompanyTwoWeek.WeekEndDate Then

                    mlngPayWeekNo = lobjclsCompanyTwoWeek.WeekNumber
                    Exit For

                End If

            Next

        End If

        ' Return the pay week no
        Return mlngPayWeekNo

ErrLabel:
        With Err()

            ' The source is renamed only when it is "NORSAVEL", ignoring case. The error is then
            ' raised again with its number and description unchanged.
            If UCase(.Source) = UCase("NORSAVEL") Then
                .Source = "modGeneric.ReturnTaxWeekNoFromDate"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With


    End Function

    Public Function ReturnFourWeeklyPayWeekNoFromDate(ByVal vdtmDate As Date, vlngPKCompany As Integer) As Integer

        Dim objclsCompanyFourWeeks As clsCompanyFourWeeks
        Dim mlngPayWeekNo As Integer
        Dim lobjclsCompanyFourWeek As VELRERIX.clsCompanyFourWeek

        On Error GoTo ErrLabel


        objclsCompanyFourWeeks = New clsCompanyFourWeeks
        lobjclsCompanyFourWeek = New VELRERIX.clsCompanyFourWeek

        ' Get all the weeks for the company.
        mlngPayWeekNo = 0

        If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(vlngPKCompany, objclsCompanyFourWeeks) = True Then

            ' Loop for all the weeks and deterine the pay week no for the required date.
            For Each lobjclsCompanyFourWeek In objclsCompanyFourWeeks.CollectionObj

                ' Both ends of the range are inclusive, and the first four-week period that
                ' contains the date wins.
                If vdtmDate >= lobjclsCompanyFourWeek.WeekStartDate And vdtmDate <= lobjclsCompanyFourWeek.WeekEndDate Then

                    mlngPayWeekNo = lobjclsCompanyFourWeek.WeekNumber
                    Exit For

                End If

            Next

        End If

        ' Return the pay week no
        Return mlngPayWeekNo

ErrLabel:
        With Err()

            If UCase(.Source) = UCase("NORSAVEL") Then
                .Source = "modGeneric.ReturnTaxWeekNoFromDate"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With


    End Function

    ''' <summary>
    ''' Returns the amount in pence as a digit string, left-padded with zeros to vintStringLength
    ''' characters.
    ''' </summary>
    Public Function FormatAmountToStringIncludingPence(ByVal vdblAmount As Double, ByVal vintStringLength As Integer) As String

        Dim lintPozDecimal As Integer
        Dim lintNoPlaces As Integer
        Dim mstrValue As String
        Dim mstrZeros As String

        On Error GoTo ErrLabel

        ' convert the amount
        mstrValue = Math.Round(vdblAmount, 2, MidpointRounding.AwayFromZero).ToString

        ' Get the position of the decimal part in the string.
        lintPozDecimal = InStr(1, mstrValue, ".")

        ' Determine the number of decimal paecs if any.
        If lintPozDecimal > 0 Then
            lintNoPlaces = mstrValue.Length - lintPozDecimal
        Else
            lintNoPlaces = 0
        End If

        ' Add pence if required
        Select Case lintNoPlaces

            Case 0

                mstrValue = mstrValue & "00"

            Case 1

                mstrValue = mstrValue & "0"
                mstrValue = mstrValue.Replace(".", "")
            Case 2

                mstrValue = mstrValue.Replace(".", "")

        End Select

        ' Add the zeros to the left of the amount .
        mstrZeros = StrDup(vintStringLength, "0")
        ' Right keeps only the last vintStringLength characters, so longer values lose leading
        ' digits. For example, "12345678" with length 6 becomes "345678".
        mstrValue = Right(mstrZeros & mstrValue, vintStringLength)

        ' Return the result.
        Return mstrValue

ErrLabel:
        With Err()

            If UCase(.Source) = UCase("NORSAVEL") Then
                .Source = "modGeneric.RoundDecimalPlaces"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    Public Function IsValidDate(ByVal vstrDate As String) As Boolean

        ' This function validates the date format.
        Dim objfrmMessage As NORMEVEX.frmDisplayMessage

        ' Initialization.
        IsValidDate = True
        objfrmMessage = New NORMEVEX.frmDisplayMessage

        Try

            ' Validate the date.
            If vstrDate.Trim <> "/  /" Then

                ' If invalid then return false.
                If clsDate.IsDateTime(vstrDate) = False Then

                    'Display a message box with "Invalid date" text
                    objfrmMessage.strFormTitle = "Date validation"
                    objfrmMessage.strMessage = "Invalid Date."
                    objfrmMessage.strHyperlink = ""
                    ' The message is modal, so the False result reaches the caller only after the
                    ' user closes it.
                    objfrmMessage.ShowDialog()

                    ' Initialization.
                    IsValidDate = False

                End If

            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        Finally

            objfrmMessage.Dispose()

        End Try

    End Function

    Public Function GetPayFrequencyPKFromDescription(ByVal vstrPayFrequencyDesciption As String) As Integer

        Dim objclsLUPayFrequency As BRASAVEL.clsLUPayFrequency
        Dim lrowvwLUPayFrequencyKeyFields As dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow
        Dim ldstvwLUPayFrequencyKeyFields As dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable
        Dim lintPKLUPayFrequency As Integer

        ' Instatiate the objects.
        objclsLUPayFrequency = New BRASAVEL.clsLUPayFrequency
        ldstvwLUPayFrequencyKeyFields = New dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable

        ' Get the Pay Frequency Description.
        Try
            'Get the pay frequency primary key by description.
            If objclsLUPayFrequency.GetPKFromDescription(ldstvwLUPayFrequencyKeyFields, vstrPayFrequencyDesciption) Then

                lrowvwLUPayFrequencyKeyFields = CType(ldstvwLUPayFrequencyKeyFields.Rows(0), dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)
                ' Only the first row is read, so if several rows match the description, the rest
                ' are ignored.
                lintPKLUPayFrequency = lrowvwLUPayFrequencyKeyFields.lngPKLUPayFrequency

            End If


        Catch ex As Exception

            'Display the exception.
            gobjMessage.DisplayExceptionError(ex)

        End Try

        ' 0 when the description is not found or an exception was shown.
        Return lintPKLUPayFrequency

    End Function


#End Region

End Module
