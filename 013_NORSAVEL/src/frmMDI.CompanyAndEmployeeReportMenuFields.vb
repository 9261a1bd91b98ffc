' Declares the main form's Reports menu entries for company-wide and per-employee reports as
' fields, with ToolStripSeparator fields as dividers between groups. Each field is WithEvents, so
' a Sub elsewhere in the partial frmMDI class can bind to its Click event through a Handles
' clause. Public access lets other code reach and change these items through the form instance.
Option Strict Off
Option Explicit On

Imports PdfSharp
Imports NORSAVEL.modPublicRoutines
Imports Microsoft.Office.Interop

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuReportsCompanyAEOSummary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanyDecrementingBalanceSummary As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separator fields only draw dividers. Where they appear among the items depends on the order
    ''' the items are added to a menu, not on the order of these declarations.
    ''' </summary>
    Public WithEvents mnuReportsCompanySeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReportsCompanyPayrates As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanyHolidayReport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanyGLExport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanySeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReportsCompanyTaxNIYearToDate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanyStatutoryYearToDate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanyP45YearToDate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanyTaxYearToDate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanyNIYearToDate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanyWFTCSLoanYearToDate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsCompanySeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReportsCompanyHMRC As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Declaring a field does not place it in a menu. Any item with no menu parent, including this
    ''' one, stays hidden until code adds it to a menu's items.
    ''' </summary>
    Public WithEvents mnuReportsCompany As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Employee report entries start here. Renaming any of these fields also means renaming every
    ''' Handles clause that refers to it.
    ''' </summary>
    Public WithEvents mnuReportsEmployeeNewrecordcard As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeRecordcard As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeEmployeNotes As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeEmployeEmail As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeSeparator0 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReportsPayHistory As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeCalculationaudit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReportsEmployeePayslips As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The two label sizes are separate items, so each one can raise its own Click and have its own
    ''' handler.
    ''' </summary>
    Public WithEvents mnuReportsEmployeePayrolllabels38mm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeePayrolllabels46mm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReportsEmployeeP45 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This name lacks the mnuReports prefix the other fields use, so search for this exact name
    ''' when you wire up its handler.
    ''' </summary>
    Public WithEvents mnuEmployeeP45PlainPaper As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeP45Starter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeDeclaration As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReportsEmployeeAddDedAnalysis As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeDetailedAEO As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeDetailedDecBalance As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The three P11 entries are separate fields, so each one can be enabled, hidden or handled on
    ''' its own.
    ''' </summary>
    Public WithEvents mnuReportsEmployeeP11NIC As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeP11Tax As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReportsEmployeeP11Combo As System.Windows.Forms.ToolStripMenuItem
End Class
