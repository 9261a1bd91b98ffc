''' <summary>
''' Lets the user apply a bulk update of employees' normal hours worked to whatever is selected in
''' the main form's company tree view, either the whole company or one level node. The update button
''' turns the checked option into a one-letter report type, decides from the selected node's name
''' whether it is a company or a level, and asks for confirmation. It then passes the type and
''' selection keys to gobjVELRERIX.TorteTecUpdateNormalHoursWorked, which fills in the count
''' reported afterwards. Setting Dirty calls EnableControls. Each procedure's error handler
''' re-raises to the caller, replacing a bare "NORSAVEL" source with the procedure's name.
''' </summary>
Public Class frmBulkEmpHoursWorked

    Private Const mstr_MODULE_NAME As String = "frmBulkEmpHoursWorked"

    ' Standard variables for this form.
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean

    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            ' Any error from EnableControls is re-raised from here with the property name as its
            ' source.
            On Error GoTo ErrLabel
            mblnDirty = Value
            EnableControls()

            Exit Property

ErrLabel:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmBulkEmpHoursWorked.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property

    ''' <summary>
    ''' The result is never assigned, so this always returns False, and the Load handler ignores it.
    ''' </summary>
    Private Function Initialise() As Boolean

        DisplayFormIcon(Me)

    End Function

    Private Sub EnableControls()

        On Error GoTo ErrLabel

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBulkEmpHoursWorked.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim lngCount As Long
        Dim enmSelectionLevel As qgDisplayLevelsEnum
        Dim enmSelectionDeptLevel As qgDisplayLevelsEnum
        Dim enmSelectionLocLevel As qgDisplayLevelsEnum
        Dim enmSelectionDivLevel As qgDisplayLevelsEnum
        Dim intSelectionPK As Integer = -1
        Dim intSelectionDeptPK As Integer = -1
        Dim intSelectionLocPK As Integer = -1
        Dim intSelectionDivPK As Integer = -1
        Dim blnOK As Boolean
        Dim tvnNode As TreeNode
        Dim frmTest As FormCollection
        Dim frmMain As frmMain
        Dim i As Integer
        Dim strType As String = ""
        Dim lngReturnValue As Long
        Dim strKey As String
        Dim strLevelName As String
        Dim strSplitText As String
        Dim intSplitPoint As Integer
        Dim strCaption As String
        Dim strReportType As String = "D"

        On Error GoTo ErrLabel

        ' The main form is found by name among the open forms; if it is not open, or nothing is
        ' selected in its tree, the next lines raise an error that goes to ErrLabel.
        frmTest = Application.OpenForms

        frmMain = frmTest("frmMain")

        blnOK = False
        strLevelName = ""
        strSplitText = ""
        strCaption = ""

        ' The node's Name prefix chooses the branch below: "Com" for the company and "Level" for a
        ' level node.
        strKey = frmMain.tvwCompany.SelectedNode.Name

        ' The checks run in order and the first checked option wins, so opt24To29 gives "C"; if
        ' none is checked the type stays at its initial "D".
        If opt16.Checked Then
            strReportType = "A"
        Else
            If opt16to23.Checked Then
                strReportType = "B"
            Else
                If opt24To29.Checked Then
                    strReportType = "C"
                Else
                    If opt30More.Checked Then
                        strReportType = "D"
                    Else
                        If optOther.Checked Then
                            strReportType = "E"
                        End If
                    End If
                End If
            End If
        End If

        If LeftString(strKey, 3) = "Com" Then
            strCaption = "Do you want to update all employees in company " & gobjGlobalData.CurrentCompany.CompanyName & "?"
            lngReturnValue = MsgBox(strCaption, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If lngReturnValue = vbYes Then
                ' Only the company key is set here; the selection, department and location keys
                ' keep their initial -1.
                blnOK = gobjVELRERIX.TorteTecUpdateNormalHoursWorked(strReportType, gobjGlobalData.CurrentCompany.PKCompany, intSelectionPK, intSelectionDeptPK, intSelectionLocPK, lngCount)
            End If
        Else
            If LeftString(frmMain.tvwCompany.SelectedNode.Name, 5) = "Level" Then
                tvnNode = frmMain.tvwCompany.SelectedNode
                ' This cuts FullPath at its first backslash to drop the top node from the prompt,
                ' so "Company\Sales\North" gives a split point of 8 and the text "Sales\North".
                intSplitPoint = InStr(1, tvnNode.FullPath, "\")
                strSplitText = Mid$(tvnNode.FullPath, intSplitPoint + 1)
                strCaption = "Do you want to update all employees in " & strSplitText & "?"
                lngReturnValue = MsgBox(strCaption, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                If lngReturnValue = vbYes Then
                    ' Reads the selection, department and location levels and keys from the node's
                    ' Tag into the variables passed.
                    blnOK = ExtractLevelsFromTag(tvnNode.Tag, enmSelectionLevel, intSelectionPK, enmSelectionDeptLevel, intSelectionDeptPK, enmSelectionLocLevel, intSelectionLocPK)
                    Dim intSelectionDivPK2 As Integer = -1
                    Dim intSelectionLocPK2 As Integer = -1
                    Dim intSelectionDeptPK2 As Integer = -1
                    strType = tvnNode.Tag
                    ReturnDeptDivLocPK(enmSelectionDeptLevel, enmSelectionLevel, enmSelectionLocLevel, intSelectionDeptPK2, intSelectionPK, intSelectionLocPK2, strType)
                    blnOK = gobjVELRERIX.TorteTecUpdateNormalHoursWorked(strReportType, gobjGlobalData.CurrentCompany.PKCompany, intSelectionDeptPK2, intSelectionPK, intSelectionLocPK2, lngCount)
                End If
            Else
                DisplayInformationMessage("You must select a company or Department/Division/Location in the Treeview.")
            End If
        End If

        ' This runs after every branch. When the user answers No, or no company or level is
        ' selected, lngCount is still 0 and "0 records updated." is shown.
        If lngCount = 1 Then
            DisplayInformationMessage(CStr(lngCount) & " record updated.")
        Else
            DisplayInformationMessage(CStr(lngCount) & " records updated.")
        End If

        frmMain = Nothing

        Exit Sub

ErrLabel:
        ' Errors tagged with the bare "NORSAVEL" source get this procedure's name before being
        ' re-raised to the caller.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmBulkEmpHoursWorked.SetIrregularPaymentToolStripMenuItem_Click"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub frmBulkEmpHoursWorked_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            ' F1 opens help for this form; every other key is ignored.
            Case Keys.F1
                ShowHelp(Me)
        End Select


    End Sub

    Private Sub frmBulkEmpHoursWorked_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialise()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

End Class
