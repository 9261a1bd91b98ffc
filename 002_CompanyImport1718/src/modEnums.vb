' Named integer constants used across the import: payslip layouts, source and variant kinds,
' folder and migration modes, audit actions, input file kinds and the column positions of one CSV
' file. Values written explicitly fix the numbers stored or compared elsewhere. A member without a
' value takes the previous member's value plus one, starting from 0 when the first member has no
' value, so reordering such members changes their numbers.
Option Strict Off
Option Explicit On
Module modEnums
	
	Private Const mstr_MODULE_NAME As String = "modEnums"

    ''' <summary>
    ''' Values 0 to 23 are all set by hand and run without gaps. The compiler accepts two members
    ''' with the same number, so a new layout needs a number not already taken, such as 24.
    ''' </summary>
    Public Enum qgPayslipType
        qgPaysliptypePayslip = 0
        qgPayslipTypeAddress = 1
        qgPaysliptypeSecurity = 2
        qgPaysliptypePressureSealQC33 = 3
        qgPaysliptypePressureSealOPHZ1 = 4
        qgPaysliptypeSageSecurity = 5
        qgPaysliptypeSageAddress = 6
        qgPaysliptypeEmployeePayAdvice = 7
        qgPaysliptypeMailer = 8
        qgPaysliptypeSelfSeal = 9
        qgPaysliptypeCeridianPayslip = 10
        qgPaysliptypePayslipCheque = 11
        qgPaysliptypeMultiPeriod = 12
        qgPaysliptypeJSAMonthly = 13
        qgPayslipTypeUmbrellaPayslip = 14
        qgPayslipTypePayslipCL95 = 15

        'cypher seal
        qgPayslipTypeCypherSeal = 16

        ' 17 = fanfold (fanfold per pay so one period only)
        ' 18 = {SAGE 50} QTAC Payslips
        qgPaysliptypeFanfold = 17
        qgPaysliptypePayslipQTAC = 18
        qgPaysliptypeMachine = 19
        qgPayslipSageSelfSeal = 20
        qgPayslipBoxedSageSelfSeal = 21
        qgPayslipUmbrella2 = 22
        qgPayslipMerit = 23
    End Enum


    ''' <summary>
    ''' The numbers are not in declaration order: qgNone is -1 and falls outside the 0 to 8 range of
    ''' the other members.
    ''' </summary>
    Public Enum qgSourceAppTypeEnum
        qgSourceTorteTec = 0
        qgSourceSage7 = 1
        qgSourceVizPay = 2
        qgSourceBureau = 3
        qgSourceCompuserve = 4
        qgSourcePracticeNet = 5
        qgSourceGeneric = 6
        ' Further members that frmMain.MigrateData names; no source type is set to them.
        qgNone = -1
        qgPlus2004 = 7
        qgEmployer2003 = 8
    End Enum

    ''' <summary>
    ''' The source layouts that Initialise chooses between; the first is the one it uses.
    ''' </summary>
    Public Enum qgSourceTestEnum
        ''' <summary>
        ''' Being 0, this is also the value any unassigned variable of this enum type holds.
        ''' </summary>
        qgSourceTorteTec2015 = 0
        qgSourceTorteTec = 1
        qgSourceAccess = 2
        qgSourceSage3 = 3
    End Enum


	Public Enum qgVariantEnum
		qgVariantQtac = 0
		qgVariantCalnevo = 1
		qgVariantKalamazoo = 2
	End Enum


	
	Public Enum qgFolderTypeEnum
		qgFolderSource = 0
		qgFolderTarget = 1
	End Enum
	
	Public Enum qgMigrationTypeEnum
		qgMigrationCreate = 0
		qgMigrationAppend = 1
    End Enum

    Public Enum qgAddDedEnum
        qgAddDedAddition = 0
        qgAddDedDeduction = 1
    End Enum


    Public Enum qgAuditActionEnum
        qgAuditActionInsert = 0
        qgAuditActionModify = 1
        qgAuditActionDelete = 2
        qgAuditActionEmpty = 3
    End Enum

    ''' <summary>
    ''' No values are given, so qgDivision is 0, qgDepartment 1 and qgLocation 2.
    ''' </summary>
    Public Enum qgDivDeptLoc
        qgDivision
        qgDepartment
        qgLocation
    End Enum

	Public Enum qgDisplayActionEnum
		qgDisplayHide = 0
		qgDisplayShow = 1
    End Enum


	''' <summary>
	''' Starting from qgInputFileCompany = 0, each member counts up by one, ending at
	''' qgInputFileEmployeeAEO = 8.
	''' </summary>
	Public Enum qgInputFileEnum
		qgInputFileCompany = 0
        qgInputFileEmployee
        qgInputFileEmployeeBF
        qgInputFileEmployeeBFNI
		qgInputFileAdditionDeduction
		qgInputFileEmployeeAdditionDeduction
        qgInputFilePension
        qgInputFileEmployeePension
        qgInputFileEmployeeAEO
    End Enum

    ''' <summary>
    ''' The columns of EmployeeAEO.csv, by position from 1.
    ''' </summary>
    Public Enum _eSourceEmpAEOFields
        ''' <summary>
        ''' Later members count on from 1, so CAOEARequired is 16. Inserting or removing a member
        ''' shifts every column after it, and reading a zero-based array of split fields needs the
        ''' value minus one.
        ''' </summary>
        StaffNo = 1
        AEOType
        LoanAmount
        BFLoanAmount
        LoanDeduction
        BFLoanDeduction
        RBStartDate
        AEOReferenceNumber
        AEODateOfIssue
        AEODateReceived
        FinshDate
        AOEIssuingBodyRef
        AEOAdminCharge
        HoldBackAlternativeLoanBal
        PaymentsFinished
        CAOEARequired
    End Enum
	
	
	Public Enum qgTaxCreditTypeEnum
		qgTaxCreditWFTC = 0
		qgTaxCreditDPTC = 1
	End Enum
	
	Public Enum qgTaxYearFormatEnum
		qgTaxYearShort = 0
		qgTaxYearLong = 1
    End Enum

 
End Module
