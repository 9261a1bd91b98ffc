' Holds the state shared by this partial class's other parts: one ADODB and one SqlClient
' connection, tax-year values, user and section keys, and a company object.
Option Explicit On
Option Strict On
Imports System.Data.SqlClient
Imports QTAC1617DAEOY


Partial Public Class clsImportFromTempCompany

    Private Const mstr_MODULE_NAME As String = "clsImportFromTempCompany"

    Private gobjRALTAVO As New clsQTACBL

    Private mcnnTorteTec As ADODB.Connection
    Private mcnnSQLQGold As System.Data.SqlClient.SqlConnection
    Private mblnNewCompanyCreated As Boolean
    ''' <summary>
    ''' Short and long forms of the same default year, held as separate fields.
    ''' </summary>
    Private mstrTaxYear As String = "1516"
    Private mstrCurrentTaxYears As String = "2015-2016"
    Private mlngTaxYear As Integer
    Private mlngFKUser As Integer
    Private mlngPKLUTaxYear As Integer
    Private mlngFKCurrentSection As Integer
    Private mobjCompany As clsCompany

End Class
