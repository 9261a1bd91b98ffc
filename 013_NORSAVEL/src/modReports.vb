' Declares the state shared by the report procedures of this partial module: a Crystal Reports
' document, ADO recordsets and connection, a SqlClient connection and DataSets for SSRS output.
' The other fields hold tax-period figures, with weekly ones in clsTaxWeekPeriods collections and
' monthly ones in Double arrays, plus counters, margins and flags. Each field lives as long as the
' module, so values left by one report carry into the next unless a procedure resets them.
Option Strict On
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports CrystalDecisionsReportSource = CrystalDecisions.ReportSource

Imports VELRERIX.clsOutlookEMail
Imports System.Net.Mail
Imports VELRERIX


Partial Friend Module modReports
    Private Const mstr_MODULE_NAME As String = "modReports"
    ''' <summary>
    ''' Custom numeric format with no grouping separator and exactly two decimals, so 5 becomes
    ''' "5.00", 0 becomes "0.00" and 1234.567 rounds to "1234.57".
    ''' </summary>
    Private Const mstr_CURRENCY_FORMAT As String = "################0.00"
    ''' <summary>
    ''' The module is Friend, so these Public fields can be read and written from anywhere in the
    ''' assembly, not just from this module.
    ''' </summary>
    Public gObjReportValues As clsReportValues
    Public mobjReport As ReportDocument
    Public mrstReportData As ADODB.Recordset
    Public mdsSSRSReport As DataSet
    Public mrstSubReportData As ADODB.Recordset
    Public mcnnTorteTec As ADODB.Connection
    Public mcnnSQLQGold As SqlConnection
    Public gobjCalcAuditRpt As clsCalcAuditRpt
    ''' <summary>
    ''' Each collection is created once when the module is first used, and that same instance is
    ''' kept for the module's lifetime.
    ''' </summary>
    Private mcolWeeklyIncTx As New clsTaxWeekPeriods
    Private mcolWeeklyStudl As New clsTaxWeekPeriods
    Private mcolWeeklyGrsNI As New clsTaxWeekPeriods
    Private mcolWeeklyNIER As New clsTaxWeekPeriods
    Private mcolWeeklySSP As New clsTaxWeekPeriods
    ''' <summary>
    ''' These arrays are declared without bounds and stay Nothing until ReDim sizes them, so
    ''' indexing one before that throws.
    ''' </summary>
    Private mdblMonthlyStudl() As Double
    Private mdblMonthlyTaxCR() As Double
    Private mdblMonthlyGrsNI() As Double
    Private mdblMonthlyNIER() As Double
    Private mdblMonthlySSP() As Double
    Private mdblMonthlySMPRe() As Double
    Private mdblMonthlySAPRe() As Double
    Private mdblMonthlyOSPPRe() As Double
    Private mdblMonthlySHPLRe() As Double
    Private mdblMonthlySMPSAPSPPRe() As Double
    Private mdblMonthlySMPCo() As Double
    Private mdblMonthlySAPCo() As Double
    Private mdblMonthlyOSPPCo() As Double
    Private mdblMonthlySHPLCo() As Double
    Private mdblMonthlySMPSAPSPPCo() As Double
    Private mdblMonthlyNIReb() As Double
    Private mdblMonthlyNIDedTotal() As Double
    Private mdblMonthlySubContractor() As Double
    Private mdblTaxCreditAdv() As Double
    Private mdblMonthlyNIERReb() As Double
    Private mlngMonthCount As Integer


    ''' <summary>
    ''' Numeric fields start at 0 and Boolean fields start at False until assigned.
    ''' </summary>
    Private mlngWeeklyTaxPeriodStart As Integer
    Private mlngWeeklyTaxPeriodEnd As Integer
    Private mlngFormatPassthrough As Integer
    Private mlngReportFooterCount As Integer
    Private mlngBACSFormat As Integer
    Private mlngFreefile As Integer
    Private mdblSSPReclaim As Double
    Private mdblTotalTaxCreditAdv As Double
    Private mdblTaxCredit As Double
    Private mdblInitialTopMargin As Double
    Private mdblInitialLeftMargin As Double
    Private mblnBureauDetails As Boolean
    Private mlngCompanyPK() As Integer 'done for BACS files
    Private mdblNetTotalDue() As Double
    Private mdblSubContractorTax() As Double
    Private mcolWeeklyNIReb As New clsTaxWeekPeriods
    Private mcolWeeklyNIDedTotal As New clsTaxWeekPeriods
    Private mcolWeeklySubContractor As New clsTaxWeekPeriods
    Private mcolWeeklySMPRe As New clsTaxWeekPeriods
    Private mcolWeeklySAPRe As New clsTaxWeekPeriods
    Private mcolWeeklyOSPPRe As New clsTaxWeekPeriods
    Private mcolWeeklyShPLRe As New clsTaxWeekPeriods
    Private mcolWeeklySMPSAPSPPRe As New clsTaxWeekPeriods
    Private mcolWeeklySMPCo As New clsTaxWeekPeriods
    Private mcolWeeklySAPCo As New clsTaxWeekPeriods
    Private mcolWeeklyOSPPCo As New clsTaxWeekPeriods
    Private mcolWeeklyASPPCo As New clsTaxWeekPeriods
    Private mcolWeeklyShPLCo As New clsTaxWeekPeriods
    Private mcolWeeklySMPSAPSPPCo As New clsTaxWeekPeriods
    Private mcolWeeklyNIERReb As New clsTaxWeekPeriods
    Private mlngCompanyCount As Integer
    Private mblnErLiability As Boolean

    'Declare a module-level global flag to indicate report cancellation
    Private mblnReportCancelled As Boolean

    ''' <summary>
    ''' This is a separate field from mdsSSRSReport, so filling one leaves the other unchanged.
    ''' </summary>
    Public mdsSSRS As DataSet


End Module
