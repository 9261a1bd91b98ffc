' Holds the state shared by the import class's other parts: two database connections using
' different libraries, tax-year values, user and section keys, and the company object.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Public Class clsImportFromTempCompany

#Region " Constants "

    ' Module constants
    Private Const mstr_MODULE_NAME As String = "clsImportFromTempCompany"
#End Region

#Region " Member variables "

    ' Member databases
    Private gobjVELRERIX As New clsQTACBL
    Private mcnnTorteTec As ADODB.Connection
    Private mcnnSQLQGold As SqlConnection

    ' Member variables
    Private mblnNewCompanyCreated As Boolean

    ''' <summary>
    ''' Both defaults give the same year span, one short and one long, so change them together.
    ''' </summary>
    Private mstrTaxYear As String = "1718"
    Private mstrCurrentTaxYears As String = "2017-2018"
    Private mlngTaxYear As Integer
    Private mlngFKUser As Integer
    Private mlngPKLUTaxYear As Integer
    Private mlngFKCurrentSection As Integer

    Private mobjCompany As clsCompany
#End Region

#Region " Constructors "

#End Region


End Class
