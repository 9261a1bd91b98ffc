' Fills the company list box, then loads the divisions, departments, locations and GL codes of the
' chosen company and copies the selected record of each into the detail text boxes.
' PopulateCompanyListFaster builds the company list from the form-level recordset mrstCompanys and
' selects the global current company. PopulateCurrentCompany then loads each list for that company
' through gobjVELRERIX and calls PopulateControls for each entity. Each list keeps its form-level
' collection and its control in the same order, so a 0-based list position maps to the 1-based
' collection item one higher. The Populated flag is saved, held False while controls change, and
' put back afterwards, while ModificationActions routes add, delete, undo, close and save requests
' and updates the Dirty and UpdateTreeView flags.
Imports VELRERIX

Partial Friend Class frmDivDepLoc
    Inherits System.Windows.Forms.Form


    '---------------------------------------------------------------
    ' Form Level Variables
    '---------------------------------------------------------------

    '---------------------------------------------------------------------------------
    ' Company List Subroutines
    '---------------------------------------------------------------------------------
    Private Sub PopulateCompanyListFaster()

        ' Name : PopulateCompanyListFaster

        On Error GoTo PopulateCompanyListFasterError

        Dim blnOK As Boolean
        Dim objCompanys As clsCompanys
        Dim objDataItem As DataItem
        Dim lngActiveCompany As Integer
        Dim intCounter As Integer
        Dim intSelectedIndex As Integer
        Dim objOldCursor As System.Windows.Forms.Cursor
        Dim strClientNumber As String = ""
        Dim strCompanyName As String = ""
        Dim intInstance As Integer

        ' The cursor in use is saved here so it can be put back once the list has been built.
        objOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting

        ' mrstCompanys is replaced on every call, so rows from an earlier load never remain; the
        ' list is built from whatever rows the fetch leaves in it, and blnOK is not consulted.
        mrstCompanys = New ADODB.Recordset

        blnOK = ReturnCompaniesUserCanViewFaster(mrstCompanys, False)

        ' -1 means the current company has not been met yet. intCounter goes up by one per row and
        ' each row adds exactly one item, so it always equals the list index of the item just
        ' added.
        intSelectedIndex = -1
        intCounter = 0

        With lstCompany
            .Items.Clear()
            ' BOF and EOF are both true only on an empty recordset; in that case the list stays
            ' empty and nothing is selected.
            If mrstCompanys.BOF And mrstCompanys.EOF Then
            Else
                mrstCompanys.MoveFirst()
                intInstance = mrstCompanys.Fields("lngPKCompany").Value
                Do While Not mrstCompanys.EOF
                    strClientNumber = mrstCompanys.Fields("strClientNumber").Value
                    strCompanyName = mrstCompanys.Fields("strCompanyName").Value
                    ' The display text depends on two settings. For client number "A12" and name
                    ' "Acme": with CompanyClientCode set the item shows "A12"; otherwise with
                    ' CompRefInCompCbo set it shows "A12 Acme"; otherwise it shows "Acme A12".
                    ' When the preferred field is empty, the item falls back to the other field
                    ' alone.
                    If gobjGlobalData.CompanyClientCode Then
                        If Len(strClientNumber) > 0 Then
                            .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strClientNumber))
                        Else
                            .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyName))
                        End If

                    Else
                        If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
                            If Len(strClientNumber) > 0 Then
                                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strClientNumber & " " & strCompanyName))
                            Else
                                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyName))
                            End If

                        Else
                            If Len(strCompanyName) > 0 Then
                                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strCompanyName & " " & strClientNumber))
                            Else
                                .Items.Add(New DataItem(mrstCompanys.Fields("lngPKCompany").Value, strClientNumber))
                            End If

                        End If
                    End If

                    ' Records the list position of the row whose key matches the global current
                    ' company, so that company is reselected after the list is rebuilt.
                    If mrstCompanys.Fields("lngPKCompany").Value = gobjGlobalData.CurrentCompany.PKCompany Then
                        intSelectedIndex = intCounter
                    End If
                    mrstCompanys.MoveNext()
                    intCounter = intCounter + 1
                Loop
            End If

            ' If the current company is not among the rows, the first item is chosen, which keeps
            ' intSelectedIndex valid for the lookup below.
            If .Items.Count > 0 Then
                If intSelectedIndex = -1 Then
                    .SelectedIndex = 0
                    intSelectedIndex = 0
                Else
                    .SelectedIndex = intSelectedIndex
                End If
            End If
        End With

        ' The full company object for the selected item is fetched by its ID into mobjCompany. The
        ' collection is 1-based, so Item(1) is the only or first match. If the fetch returns
        ' False, mobjCompany keeps its previous value.
        If mrstCompanys.RecordCount > 0 Then
            objDataItem = lstCompany.Items(intSelectedIndex)
            lngActiveCompany = objDataItem.ID

            objCompanys = New clsCompanys
            If gobjVELRERIX.TorteTecSelectEntity("Company", lngActiveCompany, objCompanys) Then
                mobjCompany = objCompanys.Item(1)
            End If
        End If

        ' The saved cursor is restored only on this normal exit; the error path below re-raises
        ' without touching it.
        System.Windows.Forms.Cursor.Current = objOldCursor

        Exit Sub

PopulateCompanyListFasterError:

        ' Errors are re-raised to the caller. Source is renamed to this procedure only while it
        ' still holds the generic NORSAVEL value, so a name already set by a deeper procedure is
        ' kept.
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.PopulateCompanyListFaster"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    '---------------------------------------------------------------------------------
    ' Division Subroutines
    '---------------------------------------------------------------------------------
    Private Function PopulateDivisionList( _
                    ByVal vlngPKCompany As Integer) _
                    As Boolean

        ' Name : PopulateDivisionList
        ' Returns : True/False

        On Error GoTo PopulateDivisionListError

        Dim blnOK As Boolean
        Dim objDivision As clsDivision
        Dim objOldCursor As System.Windows.Forms.Cursor
        Dim strDivisionName As String

        ' retrieve this companys corresponding divisions from the database
        objOldCursor = System.Windows.Forms.Cursor.Current
        ' WaitCursor is shown while the divisions are fetched and the list is refilled.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The collection is emptied before the fetch so divisions of a previously shown company
        ' cannot remain in it.
        mcolDivisions.Clear()
        blnOK = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngPKCompany, _
                                    mcolDivisions)

        ' The list box is cleared whether or not the fetch succeeded, so a failed fetch leaves an
        ' empty list rather than stale entries.
        lstDivision.Items.Clear()

        If blnOK Then

            With lstDivision
                ' Exactly one list entry is added per collection item, in collection order. This
                ' keeps list row i matched to collection Item(i + 1), which PopulateControls
                ' depends on. A division with a blank name appears as "(None)".
                For Each objDivision In mcolDivisions.CollectionObj

                    If objDivision.DivisionName = "" Then
                        .Items.Add("(None)")
                    Else
                        ' Optional parts are joined with " - ". For name "Sales", short code "SL"
                        ' and GL code "4000" the entry reads "Sales - SL - 4000"; with no short
                        ' code it reads "Sales - 4000".
                        strDivisionName = objDivision.DivisionName
                        If Len(objDivision.ShortCode) > 0 Then
                            strDivisionName = strDivisionName & " - " & objDivision.ShortCode
                        End If
                        If Len(objDivision.DivisionGLCode) > 0 Then
                            strDivisionName = strDivisionName & " - " & objDivision.DivisionGLCode
                        End If
                        .Items.Add(strDivisionName)
                    End If

                Next objDivision

                ' Selecting the first row gives PopulateControls a real index; with nothing
                ' selected SelectedIndex would be -1 and map to Item(0).
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With

            ' mobjDivision starts as the first division, matching the row just selected.
            If mcolDivisions.Count > 0 Then
                mobjDivision = mcolDivisions.Item(1)
            End If

        End If

        System.Windows.Forms.Cursor.Current = objOldCursor

        Exit Function

PopulateDivisionListError:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.PopulateDivisionList"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '---------------------------------------------------------------------------------
    ' Department Subroutines
    '---------------------------------------------------------------------------------
    Private Function PopulateDepartmentList( _
                    ByVal vlngPKCompany As Integer) _
                    As Boolean

        ' Name : PopulateDepartmentList
        ' Returns : True/False

        On Error GoTo PopulateDepartmentListError

        Dim blnOK As Boolean
        Dim objDepartment As clsDepartment
        Dim strDepartmentName As String
        Dim objOldCursor As System.Windows.Forms.Cursor

        ' retrieve this companys corresponding departments from the database
        objOldCursor = System.Windows.Forms.Cursor.Current
        ' Same pattern as the division list: wait cursor, clear, fetch, then refill in collection
        ' order.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Emptied first so departments of another company do not carry over into this load.
        mcolDepartments.Clear()
        blnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, _
                                    mcolDepartments)
        ' Cleared regardless of blnOK, so a failed fetch shows an empty department list.
        lstDepartment.Items.Clear()

        If blnOK Then

            With lstDepartment
                ' One entry per department, in collection order, so list row i stays matched to
                ' Item(i + 1); a blank name shows as "(None)".
                For Each objDepartment In mcolDepartments.CollectionObj

                    If objDepartment.DepartmentName = "" Then
                        .Items.Add("(None)")
                    Else
                        ' Built as name, then " - " short code and " - " GL code when each is
                        ' present, for example "Admin - AD - 5100".
                        strDepartmentName = objDepartment.DepartmentName
                        If Len(objDepartment.ShortCode) > 0 Then
                            strDepartmentName = strDepartmentName & " - " & objDepartment.ShortCode
                        End If
                        If Len(objDepartment.DepartmentGLCode) > 0 Then
                            strDepartmentName = strDepartmentName & " - " & objDepartment.DepartmentGLCode
                        End If
                        .Items.Add(strDepartmentName)
                    End If

                Next objDepartment

                ' The first row is selected so PopulateControls reads a valid SelectedIndex for
                ' departments.
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If

            End With

            ' mobjDepartment starts as the first department, matching the selected row.
            If mcolDepartments.Count > 0 Then
                mobjDepartment = mcolDepartments.Item(1)
            End If

        End If

        System.Windows.Forms.Cursor.Current = objOldCursor

        Exit Function

PopulateDepartmentListError:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.PopulateDepartmentList"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '---------------------------------------------------------------------------------
    ' Location Subroutines
    '---------------------------------------------------------------------------------
    Private Function PopulateLocationList( _
                    ByVal vlngPKCompany As Integer) _
                    As Boolean

        ' Name : PopulateLocationList
        ' Returns : True/False

        On Error GoTo PopulateLocationListError

        Dim blnOK As Boolean
        Dim objLocation As clsLocation
        Dim strLocationName As String
        Dim objOldCursor As System.Windows.Forms.Cursor

        ' retrieve this companys corresponding locations from the database
        objOldCursor = System.Windows.Forms.Cursor.Current
        ' Same pattern as the division and department lists, applied to locations.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Emptied before the fetch so locations of a previously shown company are not kept.
        mcolLocations.Clear()
        blnOK = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, _
                                    mcolLocations)
        ' Cleared regardless of blnOK, so a failed fetch leaves the location list empty.
        lstLocation.Items.Clear()

        If blnOK Then

            With lstLocation
                ' One entry per location in collection order keeps list row i matched to Item(i +
                ' 1); a blank name shows as "(None)".
                For Each objLocation In mcolLocations.CollectionObj

                    If objLocation.LocationName = "" Then
                        .Items.Add("(None)")
                    Else
                        ' For name "North", short code "N" and no GL code the entry reads "North -
                        ' N".
                        strLocationName = objLocation.LocationName
                        If Len(objLocation.ShortCode) > 0 Then
                            strLocationName = strLocationName & " - " & objLocation.ShortCode
                        End If
                        If Len(objLocation.LocationGLCode) > 0 Then
                            strLocationName = strLocationName & " - " & objLocation.LocationGLCode
                        End If
                        .Items.Add(strLocationName)
                    End If

                Next objLocation

                ' The first row is selected so PopulateControls can map the location selection to
                ' the collection.
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If

            End With

            ' mobjLocation starts as the first location, matching the selected row.
            If mcolLocations.Count > 0 Then
                mobjLocation = mcolLocations.Item(1)
            End If

        End If

        System.Windows.Forms.Cursor.Current = objOldCursor

        Exit Function

PopulateLocationListError:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.PopulateLocationList"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''---------------------------------------------------------------------------------
    '' GLCode Subroutines
    ''---------------------------------------------------------------------------------
    Private Function PopulateGeneralLedgerListView(ByVal vlngPKCompany As Integer) As Boolean

        ' Name : PopulateGeneralLedgerListView    
        ' Purpose : Populates a Listview from a collection
        '
        ' Returns : True if successful, otherwise return false

        On Error GoTo PopulateGeneralLedgerListViewError

        Dim blnOK As Boolean = False
        Dim objColumnHeader As System.Windows.Forms.ColumnHeader
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim lngLoop As Integer
        Dim objOldCursor As System.Windows.Forms.Cursor
        Dim strGBCode As String

        objOldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Retrieve all the general ledgers from the database
        mcolGeneralLedgers.Clear()
        ' The GL codes for the company are fetched into the form-level collection that
        ' PopulateControls later indexes.
        blnOK = gobjVELRERIX.TorteTecSelectGLCodesForCompany(vlngPKCompany, mcolGeneralLedgers)

        ' Set up the listview control
        With lvwGLCodes

            ' The list view is hidden while items are added and shown again after the loop, so it
            ' is not redrawn for every row.
            .Visible = False
            .Items.Clear()

            ' The collection is 1-based; the item added on pass lngLoop ends up at list view index
            ' lngLoop - 1.
            For lngLoop = 1 To mcolGeneralLedgers.Count

                If mcolGeneralLedgers.Item(lngLoop).GLCode = "" Then
                    strGBCode = "(None)"
                Else
                    strGBCode = mcolGeneralLedgers.Item(lngLoop).GLCode
                End If

                ' A blank GL code is shown as "(None)" in the first column.
                objListItem = New ListViewItem(strGBCode)

                ' A newly built ListViewItem holds only its own text as subitem 0, so the Insert
                ' branch adds the description column. Blank codes get "(None)" there too; others
                ' get the GL description.
                If mcolGeneralLedgers.Item(lngLoop).GLCode = "" Then
                    If objListItem.SubItems.Count > 1 Then
                        objListItem.SubItems(1).Text = "(None)"
                    Else
                        objListItem.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, "(None)"))
                    End If
                Else
                    If objListItem.SubItems.Count > 1 Then
                        objListItem.SubItems(1).Text = mcolGeneralLedgers.Item(lngLoop).GLDescription
                    Else
                        objListItem.SubItems.Insert(1, New ListViewItem.ListViewSubItem(Nothing, mcolGeneralLedgers.Item(lngLoop).GLDescription))
                    End If
                End If

                .Items.Add(objListItem)

            Next lngLoop

            .Visible = True

            If .Items.Count > 0 Then
                ' Focusing the first item gives PopulateControls an index to read, since the GL
                ' case works from FocusedItem rather than a selection.
                .FocusedItem = .Items(0)
            End If

        End With

        ' populate the control array with the collection properties
        If mcolGeneralLedgers.Count > 0 Then
            ' The first GL code becomes current and is copied into the detail text boxes straight
            ' away.
            mobjGeneralLedger = mcolGeneralLedgers.Item(1)
            PopulateControls(qgEntity.qgEntityGLCodes)
        End If

        System.Windows.Forms.Cursor.Current = objOldCursor
        objListItem = Nothing
        objColumnHeader = Nothing

        ' The result is True on any path that reaches here, whatever the fetch returned; errors
        ' leave through the handler instead.
        blnOK = True
        PopulateGeneralLedgerListView = blnOK
        Exit Function

PopulateGeneralLedgerListViewError:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.PopulateGeneralLedgerListView"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''---------------------------------------------------------------------------------
    '' PopulateCurrentCompany Subroutine
    '' Description : Populates all the tabpages with data
    ''---------------------------------------------------------------------------------
    Private Sub PopulateCurrentCompany( _
                    ByVal vlngListIndex As Integer)

        ' Name : PopulateCurrentCompany

        Dim objCompanys As clsCompanys
        ' No error handler is set in this procedure, so any error goes straight to the caller.
        Dim objDataItem As DataItem
        ' Populated is saved and held False while the lists and text boxes are refilled, then
        ' restored to its value on entry.
        Dim blnPopulated As Boolean
        Dim intTab As Integer
        Dim lngCompany As Integer
        Dim objUserCompanys As clsUserCompanys
        Dim objUserCompany As clsUserCompany

        ' set a flag
        blnPopulated = Me.Populated
        Me.Populated = False

        ' populate the global objects
        objDataItem = lstCompany.Items(vlngListIndex)

        objCompanys = New clsCompanys
        ' The global current company changes only when the fetch succeeds. Otherwise mobjCompany
        ' keeps its earlier value and the lists below are loaded for that company.
        If gobjVELRERIX.TorteTecSelectEntity("Company", objDataItem.ID, objCompanys) Then
            Me.mobjCompany = objCompanys.Item(1)
            gobjGlobalData.CurrentCompany.PKCompany = Me.mobjCompany.PKCompany
        End If

        ' get the tab page focus
        intTab = Me.tabDivDepLocGL.SelectedIndex

        'repopulate the listboxes in the tabs
        PopulateDivisionList(Me.mobjCompany.PKCompany)
        ' Each list is filled before its PopulateControls call, because PopulateControls reads the
        ' freshly filled collection and the control's current row.
        PopulateControls(qgEntity.qgEntityDivision)
        PopulateDepartmentList(Me.mobjCompany.PKCompany)
        PopulateControls(qgEntity.qgEntityDepartment)
        PopulateLocationList(Me.mobjCompany.PKCompany)
        PopulateControls(qgEntity.qgEntityLocation)
        ' PopulateGeneralLedgerListView already fills the GL text boxes when codes exist; the call
        ' after it does the same again, or blanks the boxes when there are none.
        PopulateGeneralLedgerListView(Me.mobjCompany.PKCompany)
        PopulateControls(qgEntity.qgEntityGLCodes)

        lngCompany = Me.mobjCompany.PKCompany

        objUserCompanys = New clsUserCompanys
        ' The current user's link to this company is found by matching FKUser. The first match
        ' becomes the global CurrentUserCompany. If none matches, the global keeps whatever it
        ' held before.
        gobjVELRERIX.TorteTecSelectUserCompanysForCompany(lngCompany, objUserCompanys)
        For Each objUserCompany In objUserCompanys.CollectionObj
            If objUserCompany.FKUser = gobjGlobalData.CurrentUser.PKUser Then
                gobjGlobalData.CurrentUserCompany = objUserCompany
                Exit For
            End If
        Next objUserCompany

        ' reset the populated flag
        Me.Populated = blnPopulated

        ' mark as clean
        Dirty = False

    End Sub

    '---------------------------------------------------------------------------------
    ' Details Tab Subroutines
    '---------------------------------------------------------------------------------
    Private Function PopulateControls(ByVal vlngEntityType As frmDivDepLoc.qgEntity) As Boolean

        ' Name : PopulateControls
        ' Returns : True/False

        On Error GoTo PopulateControlsError

        Dim blnGLPopulated As Boolean
        Dim lngCurrentControlIndex As Long
        Dim blnPopulated As Boolean
        Dim strFileSpec As String
        Dim strFileName As String

        ' set the populated flag
        blnPopulated = Me.Populated
        ' Populated is held False while text boxes are written and restored to its entry value at
        ' the end.
        Me.Populated = False

        ' Each case copies the chosen record of one entity into its text boxes. The list position
        ' is 0-based and the collection is 1-based, so list row 0 reads Item(1).
        Select Case vlngEntityType
            Case qgEntity.qgEntityDivision

                If mcolDivisions.Count > 0 Then

                    ' if we need to, populate the objDivision from the collection
                    mobjDivision = mcolDivisions.Item(lstDivision.SelectedIndex + 1)

                    If Not mobjDivision Is Nothing Then

                        ' A record with a blank or all-space name shows "(None)" in description
                        ' and short code, and its GL code box is left as it was.
                        If Trim(mobjDivision.DivisionName) = "" Then
                            txtDivisionDescription.Text = "(None)"
                            txtDivisionShortCode.Text = "(None)"
                        Else
                            txtDivisionDescription.Text = Trim(mobjDivision.DivisionName)
                            txtDivisionShortCode.Text = Trim(mobjDivision.ShortCode)
                            txtDivisionGLCode.Text = Trim(mobjDivision.DivisionGLCode)
                            If mobjDivision.LogoLocation = "" Then
                                txtDivisionLogo.Text = ""
                            Else
                                ' The logo path is rewritten only when the folder named by this
                                ' literal exists under the application directory and the logo's
                                ' drive is absent. For example, "X:\logos\div.bmp" with no drive X
                                ' becomes StartupPath & "\datafiles\div.bmp". The rewritten path
                                ' is stored on mobjDivision.
                                If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\C:\TALMEVIK Developer") Then
                                    If DriveExists(mobjDivision.LogoLocation) = False Then
                                        strFileName = GetFileNameFromFileSpec(mobjDivision.LogoLocation)
                                        strFileSpec = System.Windows.Forms.Application.StartupPath & "\datafiles\" & strFileName
                                        mobjDivision.LogoLocation = strFileSpec
                                    End If
                                End If
                                Me.txtDivisionLogo.Text = mobjDivision.LogoLocation
                            End If


                        End If
                        ' EnableRecord runs only when a record object was found.
                        EnableRecord(vlngEntityType)
                    End If
                Else
                    ' With no divisions for the company, the detail boxes are blanked so the
                    ' previous company's values do not remain.
                    Me.txtDivisionDescription.Text = ""
                    Me.txtDivisionShortCode.Text = ""
                    Me.txtDivisionGLCode.Text = ""
                End If

            Case qgEntity.qgEntityDepartment

                If mcolDepartments.Count > 0 Then

                    ' if we need to, populate the objDepartment from the collection
                    mobjDepartment = mcolDepartments.Item(lstDepartment.SelectedIndex + 1)

                    ' Same as divisions, without the logo handling.
                    If Not mobjDepartment Is Nothing Then

                        If Trim(mobjDepartment.DepartmentName) = "" Then
                            txtDepartmentDescription.Text = "(None)"
                            txtDepartmentShortCode.Text = "(None)"
                        Else
                            txtDepartmentDescription.Text = Trim(mobjDepartment.DepartmentName)
                            txtDepartmentShortCode.Text = Trim(mobjDepartment.ShortCode)
                            txtDepartmentGLCode.Text = Trim(mobjDepartment.DepartmentGLCode)
                        End If
                        EnableRecord(vlngEntityType)
                    End If
                Else
                    ' With no departments, the department boxes are blanked.
                    Me.txtDepartmentDescription.Text = ""
                    Me.txtDepartmentShortCode.Text = ""
                    Me.txtDepartmentGLCode.Text = ""
                End If

            Case qgEntity.qgEntityLocation

                If mcolLocations.Count > 0 Then

                    ' if we need to, populate the objLocation from the collection
                    mobjLocation = mcolLocations.Item(lstLocation.SelectedIndex + 1)

                    ' Same mapping from the list row to the 1-based collection for locations.
                    If Not mobjLocation Is Nothing Then

                        If Trim(mobjLocation.LocationName) = "" Then
                            txtLocationDescription.Text = "(None)"
                            txtLocationShortCode.Text = "(None)"
                        Else
                            txtLocationDescription.Text = Trim(mobjLocation.LocationName)
                            txtLocationShortCode.Text = Trim(mobjLocation.ShortCode)
                            txtLocationGLCode.Text = Trim(mobjLocation.LocationGLCode)
                        End If
                        EnableRecord(vlngEntityType)
                    End If
                Else
                    ' With no locations, the location boxes are blanked.
                    Me.txtLocationDescription.Text = ""
                    Me.txtLocationShortCode.Text = ""
                    Me.txtLocationGLCode.Text = ""
                End If

            Case qgEntity.qgEntityGLCodes

                ' a change of selection can only occur with the current company
                If mcolGeneralLedgers.Count > 0 Then

                    ' mcolGeneralLedgers is populated with the current company
                    lngCurrentControlIndex = 0
                    ' With no focused item in the list view, the GL boxes keep their previous
                    ' contents.
                    If lvwGLCodes.FocusedItem Is Nothing Then
                    Else
                        lngCurrentControlIndex = lvwGLCodes.FocusedItem.Index

                        ' The focused item's 0-based index plus one gives the matching collection
                        ' item.
                        mobjGeneralLedger = mcolGeneralLedgers.Item(lngCurrentControlIndex + 1)

                        ' populate the text boxes from the general ledger object
                        If Not mobjGeneralLedger Is Nothing Then
                            ' A blank GL code shows "(None)" in both GL boxes.
                            If Trim(mobjGeneralLedger.GLCode) = "" Then
                                txtGLCode.Text = "(None)"
                                txtGLCodeDescription.Text = "(None)"
                            Else
                                txtGLCode.Text = Trim(mobjGeneralLedger.GLCode)
                                txtGLCodeDescription.Text = Trim(mobjGeneralLedger.GLDescription)
                            End If
                            EnableRecord(vlngEntityType)
                        End If
                    End If
                Else
                    ' With no GL codes for the company, both GL boxes are blanked.
                    Me.txtGLCode.Text = ""
                    Me.txtGLCodeDescription.Text = ""
                End If

        End Select


        ' Restores Populated to its value on entry, same as assigning the saved flag.
        If blnPopulated = False Then
            Me.Populated = False
        Else
            Me.Populated = True
        End If

        ' The result is True whenever no error was raised, including when a case found no data.
        PopulateControls = True
        Exit Function

PopulateControlsError:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.PopulateDivisionControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '---------------------------------------------------------------
    ' Modification Properties
    '---------------------------------------------------------------
    Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

        ' Name : ModificationActions

        On Error GoTo ModificationActionsError

        ' Routes one modification request. Save sets UpdateTreeView and clears Dirty only on
        ' success, so a failed save leaves the form dirty. Delete clears Dirty whatever the
        ' outcome but sets UpdateTreeView only when ModificationDeleteData returns True.
        Select Case vlngAction
            Case qgModificationActionEnum.qgModificationActionAdd
                ' ModificationAddNew sets Dirty itself, so it is not changed here.
                ModificationAddNew()

            Case qgModificationActionEnum.qgModificationActionDelete
                If ModificationDeleteData() = True Then
                    Me.UpdateTreeView = True
                End If
                Me.Dirty = False

            Case qgModificationActionEnum.qgModificationActionUndo
                ' After an undo the form is treated as unchanged.
                ModificationUndo()
                Me.Dirty = False

            Case qgModificationActionEnum.qgModificationActionClose
                ' Close only closes the form; Dirty is not touched.
                Me.Close()

            Case qgModificationActionEnum.qgModificationActionSave
                If ModificationSave() = True Then
                    Me.UpdateTreeView = True
                    Me.Dirty = False
                End If
        End Select

        Exit Sub

ModificationActionsError:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.ModificationActions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    ''---------------------------------------------------------------------------------
    '' Name : ModificationAddNew - Add new record
    '' Purpose : Creates new objects, Resets modification flags
    '' Called By : Button press or Modification Actions
    ''---------------------------------------------------------------------------------
    Public Sub ModificationAddNew()

        ' Name : ModificationAddNew

        On Error GoTo ModificationAddNewError

        ' The form moves into insert mode, the current tab's controls are cleared, and the blank
        ' record is marked unsaved through Dirty.
        ModificationMode = qgModificationModeEnum.qgModificationModeInsert
        ClearCurrentTabControls()
        Me.Dirty = True

        Exit Sub

ModificationAddNewError:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDivDepLoc.ModificationAddNew"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

End Class
