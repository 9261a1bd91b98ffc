' Declares state shared across the project and the fixed-layout records for employee, pay,
' company, user, pay/deduction and fund data. It has three ANSI kernel32 entry points for finding
' the system and Windows folders and reading integers from INI files. It also holds module-level
' objects that any code in the project can reach. The structures give their string fields fixed
' character widths for record-based file access and marshaling. Any structure with array fields
' must have Initialize called before those arrays are touched, because a new value holds Nothing
' in each array field. Option Strict Off lets the rest of the project rely on implicit narrowing
' conversions and late binding.
Option Strict Off
Option Explicit On

Imports BRASAVEL.clsQTACBL
Module modDeclarations
	
	''' <summary>
	''' Private, so every module can declare its own constant with this same name without a clash;
	''' the value is simply this module's name as text.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "modDeclarations"
    ''' <summary>
    ''' The call writes into lpBuffer, so the caller must pass a string already filled to nSize
    ''' characters. The return is the count of characters written, 0 on failure, or the size needed
    ''' when nSize is too small. For example, with a 260-space buffer and a return of 19, only
    ''' Left(buffer, 19) is the folder path and the rest is padding.
    ''' </summary>
    Public Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' Uses the same buffer and return rules as GetSystemDirectory, but for the Windows folder.
    ''' This is also the folder GetPrivateProfileInt searches when its file name carries no path.
    ''' </summary>
    Public Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' Returns the integer stored under lpKeyName in section lpApplicationName of the INI file, or
    ''' nDefault when the file, section or key is missing. For example, with nDefault 0 and the key
    ''' set to 5 the result is 5, and with no such key it is 0.
    ''' </summary>
    Public Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Being a Public field in a Module, it is one instance shared by the whole project. It stays
    ''' Nothing until some code assigns it, so every use has to come after that assignment.
    ''' </summary>
    Public gobjVELRERIX As VELRERIX.clsQTACBL


	'----- Global QPAYE variables -----
    Public gobjGlobalData As clsGlobalData


	''' <summary>
	''' These form references are shared the same way and are Nothing until assigned, so code that
	''' reaches a form through them depends on that form having been stored first.
	''' </summary>
	Public gfrmMainObject As frmMain
	Public gfrmFoldersObject As frmFolders

	''' <summary>
	''' Nothing until created with New. As a Visual Basic Collection, its items are numbered from 1,
	''' not 0.
	''' </summary>
	Public gcolPensions As Collection


	''' <summary>
	''' Each Char() field marked VBFixedString(n) with SizeConst n takes exactly n characters in the
	''' record. Field widths, order and types together fix the layout, so adding, removing or
	''' resizing one field moves every field after it.
	''' </summary>
	Public Structure QPAYEMP '1160 -excluding RecLock
		Dim RecLock As Boolean
		<VBFixedString(14),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=14)> Public StaffNo() As Char
		<VBFixedString(20),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> Public VPDB() As Char 'This is a VizPay thing
		''' <summary>
		''' Dim inside a Structure declares a Public field, the same as the explicitly Public fields
		''' around it.
		''' </summary>
		Dim QPCo As Short
		Dim Division As Short
		Dim Dept As Short
		Dim Location As Short
		<VBFixedString(10),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> Public CostCode() As Char 'not used
		<VBFixedString(20),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> Public Surname() As Char
		<VBFixedString(30),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> Public Forenames() As Char
		<VBFixedString(8),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public Title() As Char
		Dim Gender As Boolean
		<VBFixedString(27),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=27)> Public Address1() As Char 'not used (replaced by Add1-4 in QPAYECNT)
		<VBFixedString(27),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=27)> Public Address2() As Char 'not used (replaced by Add1-4 in QPAYECNT)
		<VBFixedString(27),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=27)> Public Address3() As Char 'not used (replaced by Add1-4 in QPAYECNT)
		<VBFixedString(27),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=27)> Public Address4() As Char 'not used (replaced by Add1-4 in QPAYECNT)
		<VBFixedString(8),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public PostCode() As Char 'not used (replaced by PCode in QPAYECNT)
		<VBFixedString(1),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public MaritalStatus() As Char
		Dim DOB As Double
		Dim JoinDate As Double
		Dim LeaveDate As Double
		Dim Status As Short
		Dim Director As Boolean
		Dim DirectorDate As Double
		<VBFixedString(8),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public CurTaxCode() As Char
		Dim CurTaxBasis As Boolean
		<VBFixedString(1),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public CurNICode() As Char
		<VBFixedString(9),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=9)> Public NINumber() As Char
		Dim NIHoliday As Boolean
		<VBFixedString(1),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public PayFreq() As Char
		''' <summary>
		''' Amounts are Decimal, so a sum such as 0.10 + 0.20 comes out as exactly 0.30, which
		''' Single or Double would not guarantee.
		''' </summary>
		Dim PayRate As Decimal
		Dim RateInd As Boolean
		Dim PayDate As Double
		Dim StdHours As Decimal
		Dim PayOvertime As Boolean
        ''' <summary>
        ''' VBFixedArray(8) sets bounds 0 to 8, which is nine elements. The attribute allocates
        ''' nothing by itself, so the array stays Nothing until Initialize runs its ReDim. PayCode,
        ''' PayType and Pay share those bounds, as do DednCode and Dedn, so one index reaches the
        ''' same slot in each of those arrays.
        ''' </summary>
        <VBFixedArray(8)> Public PayCode() As Short
        <VBFixedArray(8)> Public PayType() As Boolean
        <VBFixedArray(8)> Public Pay() As Decimal
        <VBFixedArray(8)> Public DednCode() As Short
        <VBFixedArray(8)> Public Dedn() As Decimal
        Dim SLoanInd As Boolean
		Dim PayMethod As Short
		Dim CurTaxPeriodWM As Short
		Dim CurTaxAtWM As Short
		Dim LastTaxPeriodWM As Short
		Dim LastTaxAtWM As Short
		<VBFixedString(1),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public LastPayFreq() As Char
		<VBFixedString(6),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> Public BankCode() As Char
		<VBFixedString(30),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> Public BankName() As Char
		<VBFixedString(30),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> Public BankBranch() As Char
		<VBFixedString(8),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public BankAcNo() As Char
		<VBFixedString(20),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> Public BSocRoleNo() As Char
		<VBFixedString(20),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=20)> Public BOBSAutopayNo() As Char
		Dim SSPAllowed As Boolean
		Dim SSPStartDate As Double
		Dim SSPStdDays As Short
		Dim HolsAllowance As Single
		Dim HolsTaken As Single
		Dim MainFundNo As Short
		<VBFixedString(25),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=25)> Public MPRef() As Char
		<VBFixedString(1),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public MPType() As Char
		Dim MPEeContrib As Decimal
		Dim MPEePercent As Boolean
		Dim MPErContrib As Decimal
		Dim MPErPercent As Boolean
		Dim MPLimits As Boolean
		Dim MPErPays As Boolean
		Dim AddlFundNo As Short
		<VBFixedString(25),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=25)> Public APRef() As Char
		<VBFixedString(1),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public APType() As Char
		Dim APEeContrib As Decimal
		Dim APEePercent As Boolean
		Dim APErContrib As Decimal
		Dim APErPercent As Boolean
		Dim PensWks As Boolean
		' brought forwards
		Dim BFTaxWM As Short
		<VBFixedString(1),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public BFPayFreq() As Char
		Dim P45GP As Decimal
		Dim P45Tax As Decimal
		Dim BFGP As Decimal
		Dim BFTax As Decimal
		Dim BFRound As Decimal
		''' <summary>
		''' An array of three strings, indexes 0 to 2, each one character wide in the record. Unlike
		''' the other arrays its elements are String, so after ReDim each element is Nothing rather
		''' than a space or zero.
		''' </summary>
		<VBFixedArray(2), VBFixedString(1)> Dim BFNICode() As String
        ''' <summary>
        ''' The arrays from here through BFNIErRebate each run 0 to 2, the same as BFNICode, so one
        ''' index k reaches the matching slot in all of them.
        ''' </summary>
        <VBFixedArray(2)> Public BFNIGrs() As Decimal
		<VBFixedArray(2)> Public BFUP2LELEarn() As Decimal
		<VBFixedArray(2)> Public BFLEL2EeTEarn() As Decimal
		<VBFixedArray(2)> Public BFEeT2ErTEarn() As Decimal
		<VBFixedArray(2)> Public BFErT2UELEarn() As Decimal
		<VBFixedArray(2)> Public BFTotNI() As Decimal
		<VBFixedArray(2)> Public BFNIEE() As Decimal
		<VBFixedArray(2)> Public BFNIEeRebate() As Decimal
		<VBFixedArray(2)> Public BFNIErRebate() As Decimal
		
		Dim BFSSP As Decimal
		Dim BFSMP As Decimal
		Dim BFSMPReclaim As Decimal
		Dim BFSLoan As Decimal
		Dim BFWFTC As Decimal
		Dim BFNICars As Decimal
		Dim BFNIHoliday As Decimal
		Dim Paid As Boolean
		''' <summary>
		''' These five arrays each run 0 to 5, giving six elements, and a given index reaches the
		''' same slot in all five.
		''' </summary>
		<VBFixedArray(5)> Dim WFTCStart() As Double ' WFTC Start Date
		<VBFixedArray(5)> Dim WFTCStop() As Double ' WFTC End Date
		<VBFixedArray(5)> Dim WFTCEnd() As Double 'WFTC Actual End Date = Upto 26 weeks
		<VBFixedArray(5)> Dim WFTCDayRate() As Decimal ' WFTC daily Award rate
		<VBFixedArray(5)> Dim WFTCValue() As Decimal ' WFTC Value Total
		
		''' <summary>
		''' Allocates each array field to its declared bound, with elements at their default of 0,
		''' False or Nothing; the Char() fields are not touched and stay Nothing. ReDim without
		''' Preserve builds new arrays, so calling this again throws away anything already stored in
		''' them.
		''' </summary>
		Sub Initialize()
			ReDim PayCode(8)
			ReDim PayType(8)
			ReDim Pay(8)
			ReDim DednCode(8)
			ReDim Dedn(8)
			ReDim BFNICode(2)
			ReDim BFNIGrs(2)
			ReDim BFUP2LELEarn(2)
			ReDim BFLEL2EeTEarn(2)
			ReDim BFEeT2ErTEarn(2)
			ReDim BFErT2UELEarn(2)
			ReDim BFTotNI(2)
			ReDim BFNIEE(2)
			ReDim BFNIEeRebate(2)
			ReDim BFNIErRebate(2)
			
			ReDim WFTCStart(5)
			ReDim WFTCStop(5)
			ReDim WFTCEnd(5)
			ReDim WFTCDayRate(5)
			ReDim WFTCValue(5)
		End Sub
	End Structure
	
	
	''' <summary>
	''' Unlike QPAYEMP, this record holds the brought-forward NI values as single Decimals rather
	''' than three-slot arrays. Copying between the two records therefore needs an index on the
	''' QPAYEMP side.
	''' </summary>
	Public Structure QPAYPAY '1347
		Dim TaxWM As Short
		Dim PayDate As Double
		<VBFixedString(1),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public PayFreq() As Char
		<VBFixedString(8),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public TaxCode() As Char
		Dim TaxBasis As Boolean
		<VBFixedString(1),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public NICode() As Char
		Dim Director As Boolean
		Dim DirectorDate As Double
		Dim BFNIGrs As Decimal
		Dim BFUP2LELEarn As Decimal
		Dim BFLEL2EeTEarn As Decimal
		Dim BFEeT2ErTEarn As Decimal
		Dim BFErT2UELEarn As Decimal
		Dim BFNIEE As Decimal
		Dim BFNIER As Decimal
		Dim BFNIEeRebate As Decimal
		Dim BFNIErRebate As Decimal
		Dim BFSSP As Decimal
		Dim BFSMP As Decimal
		Dim BFSLoan As Decimal
		Dim BFWFTC As Decimal
		Dim P45GP As Decimal
		Dim P45Tax As Decimal
		Dim BFGP As Decimal
		Dim BFTax As Decimal
		Dim BFKTax As Decimal
		Dim BFRound As Decimal
		Dim BasicHrs As Decimal
		Dim BasicRate As Decimal
		Dim BasicPay As Decimal
		Dim SSPDays As Boolean
		Dim SSPAmount As Decimal
		Dim SSPStdDays As Short
		Dim SSPBasicAdj As Short
		Dim SSP As Decimal
		Dim SMP As Decimal
		Dim SMPReclaim As Decimal
		Dim WFTCAward1 As Short
		Dim WFTC1 As Decimal
		Dim WFTCRate1 As Decimal
		Dim WFTCAward2 As Short
		Dim WFTC2 As Decimal
		Dim WFTCRate2 As Decimal
		Dim HolDays As Single
        ''' <summary>
        ''' These arrays, together with DednCode and Dedn below, all run 0 to 8 like their QPAYEMP
        ''' counterparts, so a slot index copies across unchanged. PayHrs and GUPay have no
        ''' counterpart there.
        ''' </summary>
        <VBFixedArray(8)> Public PayCode() As Short
        <VBFixedArray(8)> Public PayType() As Boolean
        <VBFixedArray(8)> Public PayHrs() As Decimal
        <VBFixedArray(8)> Public Pay() As Decimal
        <VBFixedArray(8)> Public GUPay() As Decimal
        Dim MPFundNo As Short
		Dim MPEE As Decimal
		Dim MPER As Decimal
		Dim APFundNo As Short
		Dim APEE As Decimal
		Dim APER As Decimal
        <VBFixedArray(8)> Public DednCode() As Short
        <VBFixedArray(8)> Public Dedn() As Decimal
		Dim SLoanInd As Boolean
		Dim SLoanDedn As Decimal
		Dim NICars As Decimal
		Dim TaxGrs As Decimal
		Dim NIGrs As Decimal
		Dim UP2LELEarn As Decimal
		Dim LEL2EeTEarn As Decimal
		Dim EeT2ErTEarn As Decimal
		Dim ErT2UELEarn As Decimal
		Dim NIEe As Decimal
		Dim NIEr As Decimal
		Dim NIEeRebate As Decimal
		Dim NIErRebate As Decimal
		Dim NIHolAmt As Decimal
		Dim Tax As Decimal
		Dim NetPay As Decimal
		Dim KTaxUnpaid As Decimal
		Dim CFRound As Decimal
		Dim NoWksPay As Short
		Dim CalcType As Boolean
		Dim NICMethod As Boolean
		Dim Calculated As Short
		
		
		''' <summary>
		''' Allocates only these seven arrays to nine elements each. The scalar fields already start
		''' at 0 or False, and the Char() fields stay Nothing.
		''' </summary>
		Sub Initialize()
			ReDim PayCode(8)
			ReDim PayType(8)
			ReDim PayHrs(8)
			ReDim Pay(8)
			ReDim GUPay(8)
			ReDim DednCode(8)
			ReDim Dedn(8)
		End Sub
		
	End Structure
	
	
	'Company details
	Public Structure QGOLDCO '1105
		''' <summary>
		''' Widths here differ from those of similarly named QPAYEMP fields; for example, Address1
		''' is 30 characters here and 27 there. Text moved between the two records must fit the
		''' target width.
		''' </summary>
		<VBFixedString(40),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=40)> Public CoName() As Char
		<VBFixedString(30),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> Public Address1() As Char
		<VBFixedString(30),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> Public Address2() As Char
		<VBFixedString(30),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> Public Address3() As Char
		<VBFixedString(30),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> Public Address4() As Char
		<VBFixedString(8),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public PostCode() As Char
		<VBFixedString(3),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=3)> Public TaxDistrict() As Char
		<VBFixedString(7),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=7)> Public TaxRef() As Char
		<VBFixedString(40),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=40)> Public TaxDistName() As Char
		<VBFixedString(6),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=6)> Public BankCode() As Char
		<VBFixedString(30),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> Public BankName() As Char
		<VBFixedString(30),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=30)> Public BankBranch() As Char
		<VBFixedString(8),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public BankAcNo() As Char
		<VBFixedString(4),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=4)> Public AutoPayRef() As Char
		<VBFixedString(8),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public AutoPayAcNo() As Char
		<VBFixedString(9),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=9)> Public ECON() As Char
		<VBFixedString(9),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=9)> Public SCONCOMP() As Char
		<VBFixedString(9),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=9)> Public SCONCOSR() As Char
		Dim SERelief As Boolean
		<VBFixedString(12),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=12)> Public EOYPermit() As Char
		Dim Rounding As Decimal
		Dim StaffNoLength As Short
		Dim Locked As Short
		''' <summary>
		''' Bounds 0 to 53 give the two W arrays 54 entries each, and bounds 0 to 12 give the two M
		''' arrays 13 entries each. All four stay Nothing until Initialize.
		''' </summary>
		<VBFixedArray(53)> Dim WPerEnd() As Double
		<VBFixedArray(53)> Dim WPayDate() As Double
		<VBFixedArray(12)> Dim MPerEnd() As Double
		<VBFixedArray(12)> Dim MPayDate() As Double
		
		''' <summary>
		''' Allocates only the four date arrays, each element starting at 0.
		''' </summary>
		Sub Initialize()
			ReDim WPerEnd(53)
			ReDim WPayDate(53)
			ReDim MPerEnd(12)
			ReDim MPayDate(12)
		End Sub
	End Structure
	
	Public Structure QGOLDUSR '128
		<VBFixedString(15),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=15)> Public UserName() As Char
		''' <summary>
		''' Holds 1001 flags, indexes 0 to 1000, reached by number. It is Nothing until Initialize.
		''' </summary>
		<VBFixedArray(1000)> Dim Authorise() As Boolean
		Dim Locked As Boolean
		Dim Logon As Boolean
		''' <summary>
		''' Follows the same fixed eight-character width rule as the other Char() fields in the
		''' record.
		''' </summary>
		<VBFixedString(8),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=8)> Public Password() As Char
		Dim OptLocn As Boolean
		Dim OptDept As Boolean
		Dim OptSortStaff As Boolean
		Dim OptSortPeriod As Boolean
		Dim Backtrack As Boolean
		
		
		''' <summary>
		''' Allocates Authorise only, so every flag starts False.
		''' </summary>
		Sub Initialize()
			ReDim Authorise(1000)
		End Sub
	End Structure
	
	Public Structure QGOLDGL ' Length = 64 - Opened but NEVER UPDATED.!!!!!!!
		''' <summary>
		''' With no array fields, this structure has no Initialize method; only the Char() field
		''' needs filling before use.
		''' </summary>
		<VBFixedString(10),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> Public GLCode() As Char
	End Structure
	
	Public Structure QGOLDPD '127 - Pay and Ded details
		''' <summary>
		''' Each Boolean below is a separate flag, so one entry can be marked for any mix of Tax,
		''' NIC, Pension, Holiday and Grossup at the same time.
		''' </summary>
		<VBFixedString(15),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=15)> Public Description() As Char
		Dim PayDed As Boolean
		Dim Tax As Boolean
		Dim NIC As Boolean
		Dim Pension As Boolean
		Dim Holiday As Boolean
		Dim Grossup As Boolean
		Dim RateFactor As Decimal
		<VBFixedString(10),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> Public GLCode() As Char
	End Structure
	
	Public Structure QGOLDPF '68
		''' <summary>
		''' GLCode is 10 characters wide here, the same as in QGOLDGL and QGOLDPD, so a code moves
		''' between the three records without resizing.
		''' </summary>
		<VBFixedString(40),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=40)> Public FundName() As Char
		<VBFixedString(25),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=25)> Public SchemeRef() As Char
		<VBFixedString(10),System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=10)> Public GLCode() As Char
	End Structure
	
End Module
