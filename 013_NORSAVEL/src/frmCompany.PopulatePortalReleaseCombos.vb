' Fills the company form's portal-release combo boxes with fixed option lists, and sets the form's
' Dirty flag whenever one of those choices, or the portal synchronise check box, changes. Each
' Populate function switches to a wait cursor, clears its combo and inserts its options at fixed
' positions, so a selected index refers to the option at that position. On any runtime error,
' control jumps to the function's handler. The handler raises the error again, renaming its source
' to the form and routine when the error came from this project. The change handlers do nothing
' beyond setting Dirty.
Imports System.ServiceProcess
Imports System.Collections.Generic
Imports System.Web
Imports System.Net.HttpWebRequest
Imports System.Math
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Win32
Imports NORSAVEL.clsGlobalVariables
Imports NORSAVEL.clsDALGlobal
Imports TelreNia1718
Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' qgFormStateModification has no explicit value, so it takes the next one after
    ''' qgFormStateDefault, which is 1.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification
    End Enum

    ''' <summary>
    ''' Payslip release options are Never at index 0, On Upload at 1 and On Payslip Date at 2.
    ''' </summary>
    Private Function PopulateReleasePayslipToEmployee() As Boolean
        'Fills the frmCompany.cboReleasePayslipToEmployee combo box with the list of values
        Dim ErrNumber As Integer
        Dim ErrDescription As String
        Dim ErrSource As String
        Dim CursorWas As System.Windows.Forms.Cursor

        ' Any runtime error in the body skips the remaining steps and goes to the label at the
        ' end.
        On Error GoTo PopulateReleasePayslipToEmployee_error

        ' The current cursor is saved so the one in use before this call is put back, rather than
        ' forcing the default cursor.
        CursorWas = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        With cboReleasePayslipToEmployee
            ' Clearing first keeps a repeated call from adding a second copy of each option.
            .Items.Clear()
            .Items.Insert(0, "Never")
            .Items.Insert(1, "On Upload")
            .Items.Insert(2, "On Payslip Date")
        End With
        System.Windows.Forms.Cursor.Current = CursorWas

        ' Leaving here keeps the normal path from falling through into the error handler.
        Exit Function

PopulateReleasePayslipToEmployee_error:
        'Error raising
        With Err()
            ErrNumber = .Number
            ErrDescription = .Description
            ErrSource = .Source
            ' Errors are renamed only when their source is this project, compared without case
            ' through UCase. For example, a source of "norsavel" becomes
            ' "frmCompany.PopulateReleasePayslipToEmployee", while errors from other libraries
            ' keep their own source.
            If UCase(ErrSource) = "NORSAVEL" Then
                ErrSource = "frmCompany.PopulateReleasePayslipToEmployee"
            End If
            ' The error goes back to the caller with its original number and description, so the
            ' caller's own error handling decides what happens next.
            .Raise(Err.Number, ErrSource, ErrDescription)
        End With
    End Function


    ''' <summary>
    ''' The printable payslip style is one of two codes, QP01 at index 0 and OPHZ1 at index 1.
    ''' </summary>
    Private Function PopulatePrintablePayslipType() As Boolean
        'Fills the frmCompany.cboPrintablePayslipType combo box with the list of values
        '19/04/2017 - Add OPHZ1 style payslips to list
        Dim ErrNumber As Integer
        Dim ErrDescription As String
        Dim ErrSource As String
        Dim CursorWas As System.Windows.Forms.Cursor

        On Error GoTo PopulatePrintablePayslipType_error

        CursorWas = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        With cboPrintablePayslipType
            .Items.Clear()
            .Items.Insert(0, "QP01") 'THIS IS THE DEFAULT SETTING FOR EXISTING CLIENTS, I.E. FULL VERSION MVP
            .Items.Insert(1, "OPHZ1")
        End With
        System.Windows.Forms.Cursor.Current = CursorWas

        Exit Function

PopulatePrintablePayslipType_error:
        'Error raising
        With Err()
            ErrNumber = .Number
            ErrDescription = .Description
            ErrSource = .Source
            If UCase(ErrSource) = "NORSAVEL" Then
                ErrSource = "frmCompany.PopulatePrintablePayslipType"
            End If
            .Raise(Err.Number, ErrSource, ErrDescription)
        End With
    End Function

    ''' <summary>
    ''' The P60 list has four options. Index 3, On 6th April, is the only option the P45 list lacks.
    ''' </summary>
    Private Function PopulateReleaseP60ToEmployee() As Boolean
        'Fills the frmCompany.cboReleaseP60ToEmployee combo box with the list of values
        Dim ErrNumber As Integer
        Dim ErrDescription As String
        Dim ErrSource As String
        Dim CursorWas As System.Windows.Forms.Cursor

        On Error GoTo PopulateReleaseP60ToEmployee_error

        CursorWas = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        With cboReleaseP60ToEmployee
            .Items.Clear()
            .Items.Insert(0, "Never")
            .Items.Insert(1, "On Upload")
            .Items.Insert(2, "On Last Pay Day")
            .Items.Insert(3, "On 6th April")
        End With
        System.Windows.Forms.Cursor.Current = CursorWas

        Exit Function

PopulateReleaseP60ToEmployee_error:
        'Error raising
        With Err()
            ErrNumber = .Number
            ErrDescription = .Description
            ErrSource = .Source
            If UCase(ErrSource) = "NORSAVEL" Then
                ' This renamed source omits the Populate prefix, so it differs from the function
                ' name a search would look for.
                ErrSource = "frmCompany.ReleaseP60ToEmployee"
            End If
            .Raise(Err.Number, ErrSource, ErrDescription)
        End With
    End Function

    ''' <summary>
    ''' The three P45 options match the first three P60 options, so index 0 to 2 mean the same
    ''' release point in both combos.
    ''' </summary>
    Private Function PopulateReleaseP45ToEmployee() As Boolean
        'Fills the frmCompany.cboReleaseP45ToEmployee combo box with the list of values
        Dim ErrNumber As Integer
        Dim ErrDescription As String
        Dim ErrSource As String
        Dim CursorWas As System.Windows.Forms.Cursor

        On Error GoTo PopulateReleaseP45ToEmployee_error

        CursorWas = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        With cboReleaseP45ToEmployee
            .Items.Clear()
            .Items.Insert(0, "Never")
            .Items.Insert(1, "On Upload")
            .Items.Insert(2, "On Last Pay Day")
        End With
        System.Windows.Forms.Cursor.Current = CursorWas

        Exit Function

PopulateReleaseP45ToEmployee_error:
        'Error raising
        With Err()
            ErrNumber = .Number
            ErrDescription = .Description
            ErrSource = .Source
            If UCase(ErrSource) = "NORSAVEL" Then
                ErrSource = "frmCompany.ReleaseP45ToEmployee"
            End If
            .Raise(Err.Number, ErrSource, ErrDescription)
        End With
    End Function

    ''' <summary>
    ''' The check box and each combo below only set Dirty when changed. Anything that reacts to the
    ''' flag lives elsewhere in the form.
    ''' </summary>
    Private Sub chkSynchroniseWithPortal_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkSynchroniseWithPortal.CheckedChanged
        Dirty = True
    End Sub

    Private Sub cboEmployeeAccessLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmployeeAccessLevel.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub cboReleasePayslipToEmployee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReleasePayslipToEmployee.SelectedIndexChanged
        Dirty = True
    End Sub


    Private Sub cboPrintablePayslipType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPrintablePayslipType.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub cboReleaseP45ToEmployee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReleaseP45ToEmployee.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub cboReleaseP60ToEmployee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReleaseP60ToEmployee.SelectedIndexChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Remittance options are Never, On Upload of remittance, the last day of the current month,
    ''' and the 6th day of the following month, at indexes 0 to 3.
    ''' </summary>
    Private Function PopulateAllowCompanyToSetRemittancePaid() As Boolean
        'Fills the frmCompany.cboAllowCompanyToSetRemittancePaid combo box with the list of values
        Dim ErrNumber As Integer
        Dim ErrDescription As String
        Dim ErrSource As String
        Dim CursorWas As System.Windows.Forms.Cursor

        On Error GoTo PopulateAllowCompanyToSetRemittancePaid_error

        CursorWas = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        With cboAllowCompanyToSetRemittancePaid
            .Items.Clear()
            .Items.Insert(0, "Never")
            .Items.Insert(1, "On Upload of remittance")
            .Items.Insert(2, "On the last day of the current month")
            .Items.Insert(3, "On the 6th day of the following month")
        End With
        System.Windows.Forms.Cursor.Current = CursorWas

        Exit Function

PopulateAllowCompanyToSetRemittancePaid_error:
        'Error raising
        With Err()
            ErrNumber = .Number
            ErrDescription = .Description
            ErrSource = .Source
            ' As in the other routines, only errors raised within this project get this routine's
            ' name as their source.
            If UCase(ErrSource) = "NORSAVEL" Then
                ErrSource = "frmCompany.AllowCompanyToSetRemittancePaid"
            End If
            .Raise(Err.Number, ErrSource, ErrDescription)
        End With
    End Function

    ''' <summary>
    ''' Portal access increases with the index: 0 is no access, 1 is reporting only, and 2 adds
    ''' editing of company and employee records to reporting.
    ''' </summary>
    Private Function PopulateCompanyPortalAccess() As Boolean
        'Fills the frmCompany.cboCompanyPortalAccess combo box with the list of values
        Dim ErrNumber As Integer
        Dim ErrDescription As String
        Dim ErrSource As String
        Dim CursorWas As System.Windows.Forms.Cursor

        On Error GoTo PopulateCompanyPortalAccess_error

        CursorWas = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        With cboCompanyPortalAccess
            .Items.Clear()
            .Items.Insert(0, "No Access")
            .Items.Insert(1, "They can access reporting")
            .Items.Insert(2, "They can edit their company and employee records and access reporting")
        End With
        System.Windows.Forms.Cursor.Current = CursorWas

        Exit Function

PopulateCompanyPortalAccess_error:
        'Error raising
        With Err()
            ErrNumber = .Number
            ErrDescription = .Description
            ErrSource = .Source
            If UCase(ErrSource) = "NORSAVEL" Then
                ' The renamed source omits the Populate prefix, as the P45, P60 and remittance
                ' routines also do.
                ErrSource = "frmCompany.CompanyPortalAccess"
            End If
            .Raise(Err.Number, ErrSource, ErrDescription)
        End With
    End Function

    ''' <summary>
    ''' A change of portal access level is flagged through Dirty in the same way as the release
    ''' options.
    ''' </summary>
    Private Sub cboCompanyPortalAccess_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCompanyPortalAccess.SelectedIndexChanged
        Dirty = True
    End Sub

    Private Sub cboAllowCompanyToSetRemittancePaid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAllowCompanyToSetRemittancePaid.SelectedIndexChanged
        Dirty = True
    End Sub

End Class
