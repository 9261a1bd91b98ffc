' Partial form class that holds the disposal logic and the form-level state: the provider name
' strings, the populated and dirty flags, the modification mode, the SQL connection, adapter,
' command builders and DataSet, the header, detail, trailer and order-by SQL fragments, and the
' selected export key and object.
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Imports ADODB
Imports Microsoft.Office.Interop
Imports System.Web
Imports System.Data.DataTable
Imports System.Data
Imports System.Data.SqlClient
Imports VELRERIX
Imports TelreNia1718
Imports DORVAVO
Imports GalneRen1718
Imports System.Net.Mail

''' <summary>
''' Project: NORSAVEL
''' Class: frmCreatePensionExport 
''' Type: Windows Form
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCreatePensionExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Child components are disposed only on an explicit dispose with a live container, not
            ' during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cboPreDefinedPension As System.Windows.Forms.ComboBox


#Region " Declarations "

    Private mstr_MODULE_NAME As String = "frmCreatePensionExport"
    Private mstr_PENSION_SCOTTISH_WIDOWS As String = "Scottish Widows"
    Private mstr_PENSION_STANDARD_LIFE As String = "Standard Life"
    Private mstr_PENSION_PEOPLES_PENSION As String = "Peoples Pension"


    Private mblnPopulated As Boolean
    Private mblnDirty As Boolean
    Private mlngModificationMode As qgModificationModeEnum

    Private connection As SqlConnection
    Private masterDataAdapter As SqlDataAdapter
    Private commandbuilder As SqlCommandBuilder
    Private commandbuilder2 As SqlCommandBuilder
    ''' <summary>
    ''' Created with the form, so this DataSet is never Nothing.
    ''' </summary>
    Private data As New DataSet

    Private mblnJustAddedEYURow As Boolean = False

    Private mstrSQLHeader As String = ""
    Private mstrSQLDetail As String = ""
    Private mstrSQLTrailer As String = ""
    Private mstrOrderBy As String = ""
    ''' <summary>
    ''' Read during field initialization, so gobjGlobalData must already hold the connection string
    ''' when the form is constructed.
    ''' </summary>
    Private mstrConnection As String = gobjGlobalData.ConnectionString

    ' The template for the pension export that the user has selected
    Private mlngPKPensionExport As Integer

    Private mobjPensionexport As VELRERIX.clsPensionExport


#End Region

#Region " startup "

    ''' <summary>
    ''' Field initializers have already run when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

End Class
