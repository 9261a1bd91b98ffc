Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
''' <summary>
''' Dialog shown before a report runs; lists the current tree selection and lets the user turn this
''' dialog off through CurrentUser.ShowReportSelection.
''' </summary>
Friend Class frmReportSelection
	Inherits System.Windows.Forms.Form

#Region "frmReportSelection"
    'Purpose : This form allows the user to enable or disable the Report Selection screen.
    'Tables  : Read - none
    '         Write - none

    Private Const mstr_MODULE_NAME As String = "frmReportSelection"

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal value As Boolean)

            On Error GoTo ErrLabel

            mblnDirty = value

            Exit Property

ErrLabel:

            With Err
                'Append calling point to Err.Source 
                If UCase(.Source) = "NORSAVEL" Then
                    ' Source is only replaced while it is still the bare project name, so the
                    ' innermost routine that named itself is kept as the error travels up.
                    .Source = "frmReportSelection.Dirty (Property Let)"
                End If

                'Raise the error to the calling sub
                .Raise(.Number, .Source, .Description)
            End With

        End Set
    End Property

    Private mblnDirty As Boolean 'Indicates if the form is dirty


    Private Sub chkSuppressForm_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSuppressForm.CheckStateChanged


        ' Any toggle marks the form dirty, even one that returns the box to its first state, so
        ' Continue will then save.
        Dirty = True

        ' The user object changes at once in memory, but it is only written back by Continue;
        ' closing any other way leaves the change unsaved here.
        If chkSuppressForm.CheckState = System.Windows.Forms.CheckState.Checked Then
            gobjGlobalData.CurrentUser.ShowReportSelection = False
        Else
            gobjGlobalData.CurrentUser.ShowReportSelection = True
        End If

    End Sub

    'PURPOSE: Save changes then unload form.
    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click

        On Error GoTo ErrLabel

        Dim lblnSaved As Boolean

        ' The user record is saved only if the checkbox was toggled.
        If Dirty = True Then
            lblnSaved = gobjVELRERIX.TorteTecUpdateEntity("User", gobjGlobalData.CurrentUser)
        End If

        ' An error in the save jumps past Close, so the form stays open and the error is
        ' re-raised.
        Me.Close()

        Exit Sub

ErrLabel:

        With Err
            'Append calling point to Err.Source 
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmReportSelection.cmdContinue_Click"
            End If

            'Raise the error to the calling sub

            .Raise(.Number, .Source, .Description)
        End With

    End Sub


    Private Sub frmReportSelection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F1 reaches the form while a child control has focus only because KeyPreview is True.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then 'help
            ShowHelp(Me)
        End If

    End Sub

    Private Sub frmReportSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrLabel

        Initialise()

        Exit Sub

ErrLabel:

        With Err
            'Append calling point to Err.Source 
            If UCase(.Source) = "NORSAVEL" Then
                ' Load is where the error chain ends, so the error is shown to the user rather
                ' than raised again.
                .Source = "frmReportSelection.Form_Load"
            End If

            'Show error message
            DisplayErrorMessage(Err)
        End With

    End Sub

    'PURPOSE : Initialise the form.
    'PARAMETERS : None.
    'RETURNS : True if the initialisation was unsuccessful, False otherwise.
    Private Function Initialise() As Boolean

        On Error GoTo ErrLabel

        DisplayFormIcon(Me)

        'Populate the label with the current selection from "Select Employee/Scheme"
        PopulateLabel()


        Exit Function

ErrLabel:

        With Err
            'Append calling point to Err.Source 
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmReportSelection.Initialise"
            End If

            'Raise error message
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    'PURPOSE : Populates the label on the form with the current selection from
    '          the frmEmployeeMaint / frmScheme screen.
    Private Function PopulateLabel() As Boolean

        Dim lenDepartment As qgDisplayLevelsEnum
        Dim llngDepartment As Integer
        Dim lstrDepartment As String
        Dim lenDivision As qgDisplayLevelsEnum
        Dim llngDivision As Integer
        Dim lstrDivision As String
        Dim lenLocation As qgDisplayLevelsEnum
        Dim llngLocation As Integer
        Dim lstrLocation As String
        Dim lstrAllInfo As String
        Dim lblnOK As Boolean
        Dim llngFirstTerminator As Integer
        Dim lstrSelectedLevel As String
        Dim lstrSelectedText As String

        Dim myForm As System.Windows.Forms.FormCollection  'The collection of open forms
        Dim frm As frmMain

        ' Levels start empty so any level left unfilled below is omitted from the label.
        lstrDepartment = ""
        lstrDivision = ""
        lstrLocation = ""

        On Error GoTo ErrLabel

        lblnOK = False

        'Get the treeview from the main form
        myForm = System.Windows.Forms.Application.OpenForms
        ' If the main form is not open, the label stays blank and False is returned.
        frm = CType(myForm.Item("frmMain"), frmMain)
        If frm Is Nothing Then
        Else

            ' A tree node must be selected; otherwise this raises and Load shows the error.
            lstrSelectedLevel = frm.tvwCompany.SelectedNode.Name

            'If a company is selected, just display name
            If LeftString(lstrSelectedLevel, 3) = "Com" Then
                Me.lblInfo.Text = "Company : " & gobjGlobalData.CurrentCompany.CompanyName
            ElseIf LeftString(lstrSelectedLevel, 3) = "Emp" Then
                With gobjGlobalData.CurrentEmployee
                    lstrSelectedText = GetInitialsFromName(Trim(.Forenames))
                    ' With no initials, the surname is shown alone, without a leading space.
                    If lstrSelectedText <> "" Then lstrSelectedText = lstrSelectedText & " " & Trim(.Surname) Else lstrSelectedText = Trim(.Surname)
                End With
                Me.lblInfo.Text = "Company : " & gobjGlobalData.CurrentCompany.CompanyName & vbNewLine & vbNewLine & "Employee : " & lstrSelectedText
            ElseIf LeftString(frm.tvwCompany.SelectedNode.Name, 5) = "Level" Then  'find out if transferring from a scheme level
                With frm.tvwCompany.SelectedNode
                    'Get Scheme name from node.FullPath
                    llngFirstTerminator = InStr(1, .FullPath, "\")
                    lstrSelectedText = Mid((.FullPath), llngFirstTerminator + 1)
                    If llngFirstTerminator = 0 Then lstrSelectedText = ""
                    'Get levels from node.tag
                    lblnOK = ExtractLevelsFromTag(.Tag, lenDepartment, llngDepartment, lenDivision, llngDivision, lenLocation, llngLocation)
                    'Pad out levels text with formatting characters (level separators)
                    ReturnDeptDivLoc(lenDepartment, llngDepartment, lenDivision, llngDivision, lenLocation, llngLocation, lstrDepartment, lstrDivision, lstrLocation)
                    lstrAllInfo = "Company : " & gobjGlobalData.CurrentCompany.CompanyName
                    ' Each level is added only when it has text, so unset levels add no blank
                    ' lines.
                    If Len(lstrDepartment) > 0 Then
                        lstrAllInfo = lstrAllInfo & vbNewLine & vbNewLine & " Department : " & lstrDepartment
                    End If
                    If Len(lstrDivision) > 0 Then
                        lstrAllInfo = lstrAllInfo & vbNewLine & vbNewLine & " Division : " & lstrDivision
                    End If
                    If Len(lstrLocation) > 0 Then
                        lstrAllInfo = lstrAllInfo & vbNewLine & vbNewLine & " Location : " & lstrLocation
                    End If
                    Me.lblInfo.Text = lstrAllInfo
                End With
            End If
        End If

        PopulateLabel = lblnOK
        Exit Function

ErrLabel:

        With Err
            'Append calling point to Err.Source 
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmReportSelection.PopulateLabel"
            End If

            'Raise error message
            .Raise(.Number, .Source, .Description)
        End With

    End Function

#End Region
End Class
