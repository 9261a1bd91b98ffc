' Fills the general ledger code lists from a default company's segment lengths and positions, and
' checks a tax district reference against other companies. It also switches the application's
' current company, writes or clears the company logo in tblCompany and shows it, and shows the
' employment allowance state. The rest are edit handlers. Most of them only set Dirty so the form
' records unsaved changes, and the address fields send validation through ValidateControl. Each On
' Error handler re-raises the error, replacing a Source of NORSAVEL (in any case) with the form
' and method name so the caller can see where it failed.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modGlobalConstants
Imports GalneRen.Generic
Imports GalneRen.Generic.Constants
Imports GalneRen.Forms
Imports GalneRen.Menu
Imports NORSAVEL.modMain
Imports VELRERIX.GlobalEnums
Imports VELRERIX.Product
Imports VELRERIX.ApplicationCollections


Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    
    ''' <summary>
    ''' Builds one string per ledger segment whose length is above zero, in the form position,
    ''' category name, tab, length, and keeps them in position order. For example, a division at
    ''' position 2 with length 4 gives "2" &amp; name &amp; tab &amp; "4", which is listed as name,
    ''' tab, 4. The function returns True on success; on failure it raises instead of returning.
    ''' </summary>
    Private Function PopulateGLCodeControlsFromDefaultCompany(ByVal vobjCompany As VELRERIX.clsDefaultCompany) As Boolean

        On Error GoTo PROC_ERR

        Dim blnContinue As Boolean
        Dim colCodeOrder As Collection
        Dim intCount As Integer

        ' The category list mirrors mcolGLCodeCategories item for item, and that Collection is
        ' 1-based. Items 1 to 5 are read below as company, division, department, location and
        ' event.
        With lstGLCategory
            .Items.Clear()

            For intCount = 1 To mcolGLCodeCategories.Count
                .Items.Add(mcolGLCodeCategories.Item(intCount))
            Next intCount
        End With

        blnContinue = False
        colCodeOrder = New Collection
        intCount = 0

        With colCodeOrder
            ' The company segment is checked first against an empty collection, so it can be added
            ' directly. Only this segment sets blnContinue.
            If vobjCompany.GLCodeCompanyLength > 0 Then
                blnContinue = True
                .Add(CStr(vobjCompany.GLCodeCompanyPosition) & mcolGLCodeCategories.Item(1) & vbTab & vobjCompany.GLCodeCompanyLength)
            End If

            If vobjCompany.GLCodeDivisionLength > 0 Then
                ' The first segment found has nothing to be ordered against, so it is added
                ' directly. Later segments go through AddToCollectionInOrder with their position
                ' as the ordering key, which places them among the entries already held.
                If colCodeOrder.Count = 0 Then
                    .Add(vobjCompany.GLCodeDivisionPosition & mcolGLCodeCategories.Item(2) & vbTab & vobjCompany.GLCodeDivisionLength)
                Else
                    AddToCollectionInOrder(colCodeOrder, CStr(CStr(vobjCompany.GLCodeDivisionPosition) & mcolGLCodeCategories.Item(2) & vbTab & vobjCompany.GLCodeDivisionLength), CStr(vobjCompany.GLCodeDivisionPosition))
                End If
            End If

            If vobjCompany.GLCodeDepartmentLength > 0 Then
                If colCodeOrder.Count = 0 Then
                    .Add(vobjCompany.GLCodeDepartmentPosition & mcolGLCodeCategories.Item(3) & vbTab & vobjCompany.GLCodeDepartmentLength)
                Else
                    AddToCollectionInOrder(colCodeOrder, CStr(CStr(vobjCompany.GLCodeDepartmentPosition) & mcolGLCodeCategories.Item(3) & vbTab & vobjCompany.GLCodeDepartmentLength), CStr(vobjCompany.GLCodeDepartmentPosition))
                End If
            End If

            If vobjCompany.GLCodeLocationLength > 0 Then
                If colCodeOrder.Count = 0 Then
                    .Add(vobjCompany.GLCodeLocationPosition & mcolGLCodeCategories.Item(4) & vbTab & vobjCompany.GLCodeLocationLength)
                Else
                    AddToCollectionInOrder(colCodeOrder, CStr(CStr(vobjCompany.GLCodeLocationPosition) & mcolGLCodeCategories.Item(4) & vbTab & vobjCompany.GLCodeLocationLength), CStr(vobjCompany.GLCodeLocationPosition))
                End If
            End If

            If vobjCompany.GLCodeEventLength > 0 Then
                If colCodeOrder.Count = 0 Then
                    .Add(vobjCompany.GLCodeEventPosition & mcolGLCodeCategories.Item(5) & vbTab & vobjCompany.GLCodeEventLength)
                Else
                    AddToCollectionInOrder(colCodeOrder, CStr(CStr(vobjCompany.GLCodeEventPosition) & mcolGLCodeCategories.Item(5) & vbTab & vobjCompany.GLCodeEventLength), CStr(vobjCompany.GLCodeEventPosition))
                End If
            End If
        End With


        'Has GL Code parameters been setup
        If blnContinue Then
            ' The company GL code box is enabled only when the company segment has a length.
            ' Division, department, location or event segments alone leave it disabled.
            lblGLCodeForCompany.Enabled = True
            txtCompanyGLCode.Enabled = True
        Else
            lblGLCodeForCompany.Enabled = False
            txtCompanyGLCode.Enabled = False
        End If

        'create the GL Codes for the company
        With lstGLCodeFormat
            .Items.Clear()

            ' Each entry starts with its position, so Mid from character 2 drops that leading
            ' digit and leaves name, tab, length for display.
            For intCount = 1 To colCodeOrder.Count
                'ignore first character
                .Items.Add(Mid(colCodeOrder.Item(intCount), 2))
            Next intCount

            ' The first format row is selected only when at least one segment exists; with no
            ' segments the list stays empty and unselected.
            If .Items.Count > 0 Then .SelectedIndex = 0
        End With

        'add the companies GL Code
        txtCompanyGLCode.Text = vobjCompany.CompanyGLCode

        ' The category box is shown in display style, not as an editable field.
        ShowControlColourControl(txtCategory, qgControlTypeEnum.qgControlTypedisplay)
        colCodeOrder = Nothing

        PopulateGLCodeControlsFromDefaultCompany = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' Keeps the error number and description and labels the source with this method before
        ' passing the error up to the caller.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateGLCodeControlsFromDefaultCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    
    Private Sub txtUserDefinedLabel1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserDefinedLabel1.TextChanged
        Dirty = True
    End Sub
    Private Sub txtUserDefinedLabel2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserDefinedLabel2.TextChanged
        Dirty = True
    End Sub
    Private Sub txtUserDefinedLabel3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserDefinedLabel3.TextChanged
        Dirty = True
    End Sub
    Private Sub txtUserDefinedLabel4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserDefinedLabel4.TextChanged
        Dirty = True
    End Sub

    Private Sub txtUserDefinedLabel5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserDefinedLabel5.TextChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Looks up another company with the same tax district and reference, leaving out the company
    ''' being edited. When one is found in Bureau or Specialist mode, it inspects the RTI onboarding
    ''' flags from the district's parts recordset and from the company entity.
    ''' </summary>
    Private Function TestForUniqueTaxRef(ByVal vlngPKCompany As Integer) As Boolean

        'TO BE USED FOR RTI TAX REF UNIQUENESS TEST
        Dim objDataItem As DataItem

        Dim strCompanyName As String
        Dim lngPKCompany As Integer
        Dim lngOriginalPKCompany As Integer

        Dim rsNoOfParts As ADODB.Recordset
        Dim lngNoOfParts As Integer

        Dim blnSearchForCompany As Boolean
        Dim blnCompanyOnboarded As Boolean

        strCompanyName = ""
        lngNoOfParts = 0
        rsNoOfParts = New ADODB.Recordset
        blnSearchForCompany = True

        On Error GoTo PROC_ERR

        ' The trimmed district and reference are joined, so the early True exit happens only when
        ' both are blank. A reference with no district, or a district with no reference, goes on
        ' to the checks.
        If (cboTaxDistrict.Text.Trim & txtTaxDistrictRef.Text.Trim) = "" Then
            TestForUniqueTaxRef = True
            Exit Function
        End If

        'determine the PKCompany that needs to be ignored
        If ModificationMode = qgModificationModeEnum.qgModificationModeInsert Then
            'new company
            lngPKCompany = 0
        Else
            'existing company
            lngPKCompany = vlngPKCompany
        End If
        ' The key is copied before lngPKCompany is handed to ReturnCompanyWithSameTaxPAYE with
        ' strCompanyName. The entity lookup further down uses this copy, which is 0 for a company
        ' being inserted.
        lngOriginalPKCompany = lngPKCompany

        'Search for the company using the tax district
        TestForUniqueTaxRef = True

        ' The lookup runs only when a district is chosen from the list. Text typed into the combo
        ' without a selection skips it, and the result stays True.
        If cboTaxDistrict.SelectedIndex <> -1 Then

            objDataItem = cboTaxDistrict.Items.Item(cboTaxDistrict.SelectedIndex)

            'calculate the number of parts in the reference
            rsNoOfParts = New ADODB.Recordset
            ' SetNumberOfParts fills rsNoOfParts for the district and reference. The loop below
            ' reads its blnRTIOnboarded column.
            lngNoOfParts = SetNumberOfParts(objDataItem.ID, txtTaxDistrictRef.Text, rsNoOfParts)

            If gobjVELRERIX.ReturnCompanyWithSameTaxPAYE(objDataItem.ID, txtTaxDistrictRef.Text, strCompanyName, lngPKCompany) Then
                'Company Exists with same ref
                If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
                    'check if the company with the same tax ref has previously been onboarded for RTI
                    blnSearchForCompany = False
                    ' BOF and EOF both true means the recordset holds no rows, so the flag stays
                    ' False.
                    If Not (rsNoOfParts.BOF And rsNoOfParts.EOF) Then
                        'found the tax district. now determine whether company was RTI onboarded
                        rsNoOfParts.MoveFirst()
                        While Not rsNoOfParts.EOF
                            ' The first row with blnRTIOnboarded set to True turns the search flag
                            ' on and ends the scan. Later rows are not read.
                            If rsNoOfParts.Fields("blnRTIOnboarded").Value = True Then
                                blnSearchForCompany = True
                                Exit While
                            End If
                            rsNoOfParts.MoveNext()
                        End While
                    End If

                    Dim objCompanys As New VELRERIX.clsCompanys

                    ' Loads the company by its original key. When it is not yet RTI onboarded, the
                    ' search flag is forced on whatever the recordset showed.
                    If (gobjVELRERIX.TorteTecSelectEntity("Company", lngOriginalPKCompany, objCompanys)) Then

                        If Not objCompanys(1).RTIOnboarded Then
                            blnSearchForCompany = True
                            blnCompanyOnboarded = False
                        Else
                            blnCompanyOnboarded = True
                        End If
                    End If

                End If
            End If

            ' The recordset is closed only when it was opened, because closing an unopened ADO
            ' recordset raises an error.
            If rsNoOfParts.State = ADODB.ObjectStateEnum.adStateOpen Then rsNoOfParts.Close()
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.TestForUniqueTaxRef"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Refreshes the form's current company from the list selection. When the passed company
    ''' differs from the global current company, it makes the passed company current, updates the
    ''' main form's company text and combo, rebuilds the main tree view and resets the bureau
    ''' caption.
    ''' </summary>
    Private Sub HiglightCompanyNode(ByVal vobjCompany As VELRERIX.clsCompany)

        On Error GoTo PROC_ERR

        PopulateCurrentCompany(lstCompany.SelectedIndex)

        ' The comparison is on PKCompany alone. Passing the company that is already current leaves
        ' the main form untouched.
        If vobjCompany.PKCompany <> gobjGlobalData.CurrentCompany.PKCompany Then
            'the company has changed
            gobjGlobalData.CurrentCompany = vobjCompany

            ' With CompRefInCompCbo on, the client number and name are joined by a space. For
            ' example, client "N1" with name "Name" shows as "N1 Name"; otherwise only the name is
            ' shown.
            If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo = True Then
                frmMain.txtCompany.Text = vobjCompany.ClientNumber & " " & vobjCompany.CompanyName
            Else
                frmMain.txtCompany.Text = vobjCompany.CompanyName
            End If

            ' This form's combo always gets the plain name, and that text is what PopulateTreeView
            ' receives, even when the main combo shows the client number prefix.
            Me.cboCompany.Text = vobjCompany.CompanyName
            If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo = True Then
                frmMain.cboCompany.Text = vobjCompany.ClientNumber & " " & vobjCompany.CompanyName
            Else
                frmMain.cboCompany.Text = vobjCompany.CompanyName
            End If
            'trigger a refresh of the treeview
            frmMain.PopulateTreeView(Me.cboCompany.Text)

            SetApplicationCaptionForBureau()


        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.HiglightNode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Writes the logo into tblCompany.imgLogo for the given company, but only in Bureau or
    ''' Specialist mode; in any other mode it returns True without doing anything. An empty path
    ''' clears the stored logo and the picture box. A path to a file that does not exist returns
    ''' False, and an existing file is stored as its full bytes.
    ''' </summary>
    Public Function UpdateCompanyLogo(ByVal vlngFKCompany As Integer, ByVal vstrLogoFile As String) As Boolean

        On Error GoTo PROC_ERR

        Dim rsLogo As ADODB.Recordset
        Dim str_sql As String
        Dim stmLogo As ADODB.Stream

        UpdateCompanyLogo = True

        If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist = True Then
            If vstrLogoFile = "" Then
                str_sql = "Select * from tblCompany where lngPKCompany = " & vlngFKCompany
                rsLogo = New ADODB.Recordset
                ' An optimistic lock gives an updatable recordset, so that the field assignment
                ' and Update below write back to the row.
                rsLogo.LockType = ADODB.LockTypeEnum.adLockOptimistic
                If gobjVELRERIX.TorteTecSelectRecordset(str_sql, rsLogo, ADODB.LockTypeEnum.adLockOptimistic) Then
                    ' When no row matches the key, nothing is written and the function still
                    ' returns True.
                    If Not (rsLogo.BOF And rsLogo.EOF) Then
                        rsLogo.MoveFirst()
                        rsLogo.Fields("imgLogo").Value = ""
                        rsLogo.Update()
                        rsLogo.Close()
                    End If
                End If
                ' The picture box is cleared even when the database row was not found or the
                ' select failed.
                imgLogo.Image = Nothing
            Else
                'check vstrLogoFile exists
                If System.IO.File.Exists(vstrLogoFile) = True Then

                    'open the file to be stored into sql server image field
                    stmLogo = New ADODB.Stream
                    With stmLogo
                        ' A binary stream keeps the file's bytes exactly as they are, and
                        ' LoadFromFile leaves the position at the start so the read below gets the
                        ' whole file.
                        .Type = ADODB.StreamTypeEnum.adTypeBinary
                        .Open()
                        .LoadFromFile(vstrLogoFile)
                    End With

                    str_sql = "Select * from tblCompany where lngPKCompany = " & vlngFKCompany
                    rsLogo = New ADODB.Recordset
                    rsLogo.LockType = ADODB.LockTypeEnum.adLockOptimistic
                    If gobjVELRERIX.TorteTecSelectRecordset(str_sql, rsLogo, ADODB.LockTypeEnum.adLockOptimistic) Then
                        If Not (rsLogo.BOF And rsLogo.EOF) Then
                            rsLogo.MoveFirst()
                            'The following Read() function call works only when set up in the updatecompanylogo function
                            'instead of inserting function to a direct call in the value.
                            rsLogo.Fields("imgLogo").Value = stmLogo.Read(-1)
                            rsLogo.Update()
                            rsLogo.Close()
                        End If
                    End If
                    ' The stream and recordset are released on this path. An error raised earlier
                    ' jumps to PROC_ERR and leaves them to be collected.
                    stmLogo.Close()
                    stmLogo = Nothing
                    rsLogo = Nothing
                Else
                    ' A missing file returns False before any database access, so the stored logo
                    ' is left as it was.
                    UpdateCompanyLogo = False
                    Exit Function
                End If
            End If
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.UpdateCompanyLogo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    
    ''' <summary>
    ''' Maps the company's EmploymentAllowance code to the message text, its colour, the claim check
    ''' box and the brought-forward link. The pending states 1 and 3 show in red, and the link is
    ''' enabled only for states 1 and 2. Nothing changes when no company is passed.
    ''' </summary>
    Private Sub EnableEmpAllowance(ByVal vobjCompany As VELRERIX.clsCompany)

        On Error GoTo PROC_ERR

        'Show whether this company is claiming employment allowance
        If Not vobjCompany Is Nothing Then
            With vobjCompany
                Select Case .EmploymentAllowance
                    Case 0 'Company not eligeble for Employment Allowance
                        txtEmpAllowMsg.ForeColor = Drawing.Color.Black
                        txtEmpAllowMsg.ReadOnly = True
                        chkClaimEmpAllow.Checked = False
                        txtEmpAllowMsg.Text = ""
                        lnkBFEmploymentAllowance.Enabled = False
                    Case 1 'Annual EA Claim required
                        txtEmpAllowMsg.ForeColor = Drawing.Color.Red
                        txtEmpAllowMsg.ReadOnly = True
                        chkClaimEmpAllow.Checked = True
                        txtEmpAllowMsg.Text = "EA claim not submitted"
                        lnkBFEmploymentAllowance.Enabled = True
                    Case 2 'Claim submitted
                        txtEmpAllowMsg.ForeColor = Drawing.Color.Black
                        txtEmpAllowMsg.ReadOnly = True
                        chkClaimEmpAllow.Checked = True
                        ' Submission dates are read from mobjCompany, the form's company, not from
                        ' the argument. The date is shown only when it is later than the default
                        ' column value and the brought-forward allowance is zero.
                        If vobjCompany.BFEmpAllowance = 0 And mobjCompany.EmpAllowSubmissionDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                            txtEmpAllowMsg.Text = "EA claim submitted on " & mobjCompany.EmpAllowSubmissionDate
                        Else
                            txtEmpAllowMsg.Text = "EA claim submitted"
                        End If
                        lnkBFEmploymentAllowance.Enabled = True
                    Case 3 'EA Withdrawal claim required
                        txtEmpAllowMsg.ForeColor = Drawing.Color.Red
                        txtEmpAllowMsg.ReadOnly = True
                        chkClaimEmpAllow.Checked = False
                        txtEmpAllowMsg.Text = "EA claim withdrawal not submitted"
                        lnkBFEmploymentAllowance.Enabled = False
                    Case 4 'Withdrawal claim submitted
                        txtEmpAllowMsg.ForeColor = Drawing.Color.Black
                        txtEmpAllowMsg.ReadOnly = True
                        chkClaimEmpAllow.Checked = False
                        ' For a withdrawal the date is shown whenever it is later than the default
                        ' column value; the brought-forward amount is not checked here.
                        If mobjCompany.EmpAllowSubmissionDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                            txtEmpAllowMsg.Text = "Withdrawal submitted on " & mobjCompany.EmpAllowSubmissionDate
                        Else
                            txtEmpAllowMsg.Text = "Withdrawal of EA claim submitted"
                        End If
                        lnkBFEmploymentAllowance.Enabled = False
                    ' Codes outside 0 to 4 are shown the same way as code 0.
                    Case Else
                        txtEmpAllowMsg.ForeColor = Drawing.Color.Black
                        txtEmpAllowMsg.ReadOnly = True
                        chkClaimEmpAllow.Checked = False
                        txtEmpAllowMsg.Text = ""
                        lnkBFEmploymentAllowance.Enabled = False
                End Select
            End With
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.EnableEmpAllowance"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    ''' <summary>
    ''' Shows the current company's logo. The path is tried first, and when the file is missing the
    ''' copy stored against the company is used through ViewCompanyLogo.
    ''' </summary>
    Private Sub PopulateCompanyLogo()
        Dim strBaseDir As String = ""
        Dim strLogoDir As String = ""
        Dim strLogoFile As String = ""
        On Error GoTo PROC_ERR

        ' An empty logo location clears the picture. A non-empty location with a company key of 0
        ' or below leaves the picture as it was.
        If gobjGlobalData.CurrentCompany.LogoLocation = "" Then
            imgLogo.Image = Nothing
        ElseIf gobjGlobalData.CurrentCompany.PKCompany > 0 Then

            If System.IO.File.Exists(gobjGlobalData.CurrentCompany.LogoLocation) = False Then
                'If the file is not in the specified location, try to get the file stored against the company

                If ViewCompanyLogo(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentCompany.LogoLocation) = False Then
                    'It is possible that the file is not held in SQL for this company
                    Exit Sub
                End If
            Else
                'all is well - show the image
                Dim imgOldLogo As System.Drawing.Image = imgLogo.Image
                ' The new image is set before the old one is disposed, so the picture box never
                ' holds a disposed image. Image.FromFile locks its file until the image is
                ' disposed, so disposing the old one also releases the previous file.
                imgLogo.Image = System.Drawing.Image.FromFile(gobjGlobalData.CurrentCompany.LogoLocation)
                If imgOldLogo IsNot Nothing Then imgOldLogo.Dispose()
                ' DoEvents lets pending messages run, so the new logo is painted before the caller
                ' goes on.
                System.Windows.Forms.Application.DoEvents()
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.PopulateCompanyLogo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Sub

    Private Sub txtVATNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVATNo.TextChanged
        Dirty = True
    End Sub
    Private Sub txtVATNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVATNo.Enter
        modGeneric.SelectText(txtVATNo, 0)
    End Sub
    ''' <summary>
    ''' ValidDigit's result replaces the typed character. A 0 result marks the key as handled, so
    ''' nothing is inserted.
    ''' </summary>
    Private Sub txtVATNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVATNo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = modGeneric.ValidDigit(KeyAscii, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtCompanyAddres1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress1.Enter
        modGeneric.SelectText(txtCompanyAddress1, 0)
    End Sub

    Private Sub txtCompanyAddress1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress1.TextChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Cancelling Validating keeps focus in the field until ValidateControl accepts its contents.
    ''' The other address, postcode and country fields follow the same pattern.
    ''' </summary>
    Private Sub txtCompanyAddress1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCompanyAddress1.Validating
        If ValidateControl("txtCompanyAddress1") = False Then
            'reject the change
            e.Cancel = True
        End If
    End Sub

    Private Sub txtCompanyAddress2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress2.Enter
        modGeneric.SelectText(txtCompanyAddress2, 0)
    End Sub

    Private Sub txtCompanyAddress2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress2.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCompanyAddress2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCompanyAddress2.Validating
        If ValidateControl("txtCompanyAddress2") = False Then
            'reject the change
            e.Cancel = True
        End If
    End Sub

    Private Sub txtCompanyAddress3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress3.Enter
        modGeneric.SelectText(txtCompanyAddress3, 0)
    End Sub

    Private Sub txtCompanyAddress3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress3.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCompanyAddress3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCompanyAddress3.Validating
        If ValidateControl("txtCompanyAddress3") = False Then
            'reject the change
            e.Cancel = True
        End If
    End Sub

    Private Sub txtCompanyAddress4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress4.Enter
        modGeneric.SelectText(txtCompanyAddress4, 0)
    End Sub

    Private Sub txtCompanyAddress4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyAddress4.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCompanyAddress4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCompanyAddress4.Validating
        If ValidateControl("txtCompanyAddress4") = False Then
            'reject the change
            e.Cancel = True
        End If
    End Sub

    Private Sub txtPostcode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPostcode.Enter
        modGeneric.SelectText(txtPostcode, 0)
    End Sub

    Private Sub txtPostcode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPostcode.KeyPress
        ' Only typed characters are uppercased, because KeyPress does not fire for pasted text.
        e.KeyChar = UCase(e.KeyChar)
    End Sub

    Private Sub txtPostcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPostcode.TextChanged
        Dirty = True
    End Sub

    Private Sub txtPostcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPostcode.Validating
        If ValidateControl("txtPostcode") = False Then
            'reject the change
            e.Cancel = True
        End If
    End Sub

    Private Sub txtCountry_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCountry.Enter
        modGeneric.SelectText(txtCountry, 0)
    End Sub

    Private Sub txtCountry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCountry.TextChanged
        Dirty = True
    End Sub

    Private Sub txtCountry_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCountry.Validating
        If ValidateControl("txtCountry") = False Then
            'reject the change
            e.Cancel = True
        End If
    End Sub

    
    Private Sub txtAutopayReference_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAutopayReference.Validating
    End Sub


    Private Sub cboBACSFileFormat_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboBACSFileFormat.Validating
    End Sub

    ''' <summary>
    ''' Tries to connect to the Galralia company database using the server, instance and system
    ''' database ID from the configuration and the company ID typed on the form. The wait cursor is
    ''' shown while it runs.
    ''' </summary>
    Private Sub cmdTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestConnection.Click
        Dim CompanyDatabaseID As Integer
        Dim SystemDatabaseID As Integer
        Dim GALRALIAServerName As String
        Dim GALRALIAInstanceName As String
        Dim AdodbCon As Object
        Dim currentCursor As Cursor = Cursor.Current
        
        Try
            Cursor.Current = Cursors.WaitCursor
            AdodbCon = Nothing
            GALRALIAServerName = gobjGlobalData.CurrentConfiguration.GALRALIAServerName
            GALRALIAInstanceName = gobjGlobalData.CurrentConfiguration.GALRALIAInstanceName
            SystemDatabaseID = gobjGlobalData.CurrentConfiguration.GALRALIASystemDatabaseID
            If txtGalraliaCompanyDatabaseID.Text <> "" Then
                ' With Option Strict Off the text is converted to Integer implicitly. Non-numeric
                ' text throws here, and the error is shown by the Catch block below.
                CompanyDatabaseID = txtGalraliaCompanyDatabaseID.Text
                If ConnectToGALRALIADatabase(GALRALIAServerName, GALRALIAInstanceName,
                                            SystemDatabaseID, CompanyDatabaseID, AdodbCon) Then
                    ' The cursor is put back before the success message, so the dialog does not
                    ' appear under a wait cursor.
                    Cursor.Current = currentCursor
                    DisplayInformationMessage("Test Connection successful")
                Else
                    DisplayWarningMessage("Please ensure that all the GALRALIA Database connection details have been set up correctly." & vbCrLf & vbCrLf & "These can be accessed from the Galralia Setup option within the Administration menu.")
                End If
            Else
                DisplayWarningMessage("A Company database ID must be entered.")
            End If
        Catch ex As Exception
            ' The message includes the inner exception's full text when there is one.
            MsgBox(ex.Message.ToString & vbCrLf & If(ex.InnerException IsNot Nothing, ex.InnerException.ToString, ""))
            Exit Sub
        Finally
            ' Finally runs on every path, including the Exit Sub in Catch, so the saved cursor is
            ' always put back.
            Cursor.Current = currentCursor
        End Try
        
    End Sub

    Private Sub txtGalraliaCompanyDatabaseID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGalraliaCompanyDatabaseID.TextChanged
        Dirty = True
    End Sub

    ''' <summary>
    ''' Any change of basic pay adjustment option marks the form dirty. CheckedChanged fires for
    ''' both the option being cleared and the one being set.
    ''' </summary>
    Private Sub optBasicPayAdjustmentNoPay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBasicPayAdjustmentNoPay.CheckedChanged
        Dirty = True
    End Sub

    Private Sub optBasicPayAdjustmentPayAsEntered_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBasicPayAdjustmentPayAsEntered.CheckedChanged
        Dirty = True
    End Sub

    Private Sub optBasicPayAdjustmentStat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBasicPayAdjustmentStat.CheckedChanged
        Dirty = True
    End Sub

    Private Sub mecMonthPayPeriodEnd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecMonthPayPeriodEnd.GotFocus
        ' Each masked date field calls SelectMaskedEditText when it gains focus, the same way the
        ' text boxes call SelectText on Enter.
        SelectMaskedEditText(mecMonthPayPeriodEnd, 0)
    End Sub

    Private Sub mecMonthPayslipDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecMonthPayslipDate.GotFocus
        SelectMaskedEditText(mecMonthPayslipDate, 0)
    End Sub

    Private Sub mecWeekPayPeriodEnd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecWeekPayPeriodEnd.GotFocus
        SelectMaskedEditText(mecWeekPayPeriodEnd, 0)
    End Sub

    Private Sub mecWeekPayslipDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecWeekPayslipDate.GotFocus
        SelectMaskedEditText(mecWeekPayslipDate, 0)
    End Sub
End Class
