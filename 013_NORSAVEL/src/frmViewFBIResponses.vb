' Lets the user pick a submission type, optionally a section, and a company, then lists the
' matching "Response" XML files in the application's XML folder and shows the error or success
' summary read from the chosen file, which can then be printed. Initialise runs from Load: it sets
' the default type and file filter, fills the sections and companies, and only then marks the form
' Populated. gobjGlobalData.FBIType is shared state that decides both which companies are listed
' and which file pattern is built. The type handlers each re-run PopulateCompanyList, PopulateForm
' and EnableControls in that order, while viewing goes cmdError_Click, RetrieveErrors,
' ReturnResponseError, and fills lblError and enables printing.
Imports VELRERIX

Friend Class frmViewFBIResponses
#Region "constants"
    Const mstr_MODULE_NAME As String = "frmViewFBIResponses"

#End Region
#Region "globals"
    Private mlngCompanyId As Integer
    ''' <summary>
    ''' Sections loaded by PopulateSections; each becomes one cboSection item keyed by PKSection.
    ''' </summary>
    Private mcolSections As clsSections
    ''' <summary>
    ''' Used as the For Each control variable in PopulateCompanyList, so after a rebuild it holds
    ''' whichever company was visited last.
    ''' </summary>
    Private mobjCompany As clsCompany
    ''' <summary>
    ''' Companies the user may view. It is recreated before each PopulateCompanyList call, and
    ''' PopulateForm searches it to turn a company key back into the real company name.
    ''' </summary>
    Private mcolCompanys As clsCompanys
    ' The flag for the populated/complete flag
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Wildcard pattern last used to list files. It starts as the broad default set in Initialise,
    ''' is replaced by the per-company pattern built in PopulateForm, and is reused when the
    ''' directory list is double-clicked.
    ''' </summary>
    Private mstrFilter As String


#End Region
#Region "properties"

    Public Property Filter() As String
        Get
            Filter = mstrFilter
        End Get
        Set(ByVal Value As String)
            mstrFilter = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept False while Initialise and the company reload run; cboSection_SelectedIndexChanged does
    ''' nothing while it is False, so selections made by code do not trigger a section switch.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Switches the user's current section only if TorteTec finds at least one company linked to
    ''' it. It then shows the section description, makes it current and rebuilds the company list.
    ''' Otherwise the combo is put back on the user's current section, which raises this event
    ''' again, and a message is shown.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection.SelectedIndexChanged
        On Error GoTo ErrLabel
        Dim colCompanys As clsCompanys
        Dim objItem As DataItem
        Dim strDescription As String = ""
        If Populated Then
            colCompanys = New clsCompanys
            objItem = cboSection.Items(cboSection.SelectedIndex)
            ' Does this section have a company?
            If gobjVELRERIX.TorteTecSelectEntityByFK("Company", "Section", CInt(objItem.ID), colCompanys, "") Then
                SetSectionDescription(CInt(objItem.ID), strDescription)
                txtDescription.Text = strDescription
                SetNewCurrentSection(CInt(objItem.ID))
                PopulateCompanyList()
            Else
                ' Reverting maps the user's current section key back to its combo index.
                cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, gobjGlobalData.CurrentUser.FKCurrentSection)
                DisplayInformationMessage("Selected section has no companies")
            End If
        End If
        Exit Sub
    ErrLabel:
        With Err()
            ' The source is renamed only for errors raised within NORSAVEL, so errors from other
            ' components keep their own source.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.cboSection_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the selected company's ID is passed on; RetrieveErrors itself reads whichever file is
    ''' selected in lstSelection.
    ''' </summary>
    Private Sub cmdError_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdError.Click
        On Error GoTo ErrLabel
        Dim objItem As DataItem
        If lstSelection.Items.Count > 0 Then
            objItem = lstCompany.Items(lstCompany.SelectedIndex)
            'Retrieve the errors as selected
            RetrieveErrors(objItem.ID)
        End If
        Exit Sub
    ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.Form_Load"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Packs the text currently in lblError and the selected company key into a clsReportValues and
    ''' passes it to InitReport. The button is enabled only at the end of RetrieveErrors and
    ''' disabled again by EnableControls, so it is live only after a response has been read.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        On Error GoTo ErrLabel
        Dim objReportValues As clsReportValues
        Dim objItem As DataItem
        objReportValues = New clsReportValues
        With objReportValues
            .FBIResponse = lblError.Text
            objItem = lstCompany.Items(lstCompany.SelectedIndex)
            .CompanyId = objItem.ID
            .ReportId = 125
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub
    ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.cmdPrint_Click"
            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Fills lstSelection with the full paths of files in the current directory that match the
    ''' wildcard; RetrieveErrors later loads these paths directly. GetFiles runs before the error
    ''' handler is set up, so an exception from it, such as a missing folder, reaches the caller
    ''' instead of being reported here.
    ''' </summary>
    Private Sub PopulatelstSelection(ByVal strFilter As String)

        Dim strEle As String
        Dim strFiles() As String
        ' For example, with pattern "Response P35 Shop 7.xml" only that exact file is returned,
        ' while "Response P45(1) * Shop 7.xml" returns every P45(1) response for that company and
        ' key.
        strFiles = System.IO.Directory.GetFiles(dlbDirectoryList.Path, strFilter)
        On Error GoTo ErrLabel
        'Empty the select list
        lstSelection.Items.Clear()

        'fill the selection list from the file listing array
        For Each strEle In strFiles
            lstSelection.Items.Add(strEle)
        Next

        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.PopulatelstSelection"

            DisplayErrorMessage(Err)
        End With
    End Sub

    ''' <summary>
    ''' Points the directory list at the newly chosen drive. If the drive reports "device
    ''' unavailable", the handler warns and resets the drive to the first two characters of
    ''' gobjGlobalData.FilePath, such as "C:" from "C:\Data". Resume Next then continues after the
    ''' failing assignment.
    ''' </summary>
    Private Sub drlDriveListBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles drlDriveListBox.SelectedIndexChanged
        On Error GoTo ErrLabel

        dlbDirectoryList.Path = drlDriveListBox.Drive
        Exit Sub
ErrLabel:
        With Err()
            If InStr(UCase(Err.Description), "DEVICE UNAVAILABLE") > 0 Then
                DisplayWarningMessage("Device is unavailable")
                drlDriveListBox.Drive = LeftString(gobjGlobalData.FilePath, 2)
                Resume Next
            End If
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.drlDriveListBox_Validate"
            DisplayErrorMessage(Err)
        End With

    End Sub
    Private Sub frmViewFBIResponses_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

    ''' <summary>
    ''' Initialise re-raises its errors, so any failure during setup is reported from here.
    ''' </summary>
    Private Sub frmViewFBIResponses_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel
        Initialise()
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.Form_Load"
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Order matters here. Populated goes False first, then the type and filter defaults are set,
    ''' the broad list of response files is shown, sections are filled for bureau or specialist
    ''' users, and the companies and the first company's files are loaded. Populated goes True only
    ''' at the end, so section changes made during setup are ignored.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel
        Dim objItem As DataItem
        Dim strSection As String = ""

        Populated = False

        DisplayFormIcon(Me)

        ' Setting Checked raises OptFBIType_CheckedChanged; the assignment below then fixes the
        ' type to full and complete.
        OptFBIType(4).Checked = True
        'Set the FBI Type
        gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete

        'RTI  -------------------------------------------------------
        If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
            ' With RTI enabled every response file is listed at first and the type becomes RTI
            ' FPS. Otherwise only end-of-year responses are listed. Windows pattern matching
            ' ignores case, so "response" matches names built with "Response ".
            Filter = "response *.xml"
            optFPS.Checked = True
            'Set the FBI Type
            gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS
        Else
            Filter = "response EOY*.xml"
        End If


        'Set the directory path to the XML folder of the application
        dlbDirectoryList.Path = My.Application.Info.DirectoryPath & "\XML"
        ' This broad listing is replaced as soon as PopulateForm builds the pattern for the
        ' selected company.
        PopulatelstSelection(Filter)
        If lstSelection.Items.Count > 0 Then
            lstSelection.SelectedIndex = 0
        End If
        Call SetDefaultValues()
        Call HideControls()
        ' Sections are used only for bureau or specialist users; HideControls shows fraSection
        ' under the same test.
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            PopulateSections()
            If cboSection.Items.Count > 0 Then
                cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, gobjGlobalData.CurrentUser.FKCurrentSection)
                SetSectionDescription(gobjGlobalData.CurrentUser.FKCurrentSection, strSection)
                txtDescription.Text = strSection
            End If

        End If
        ' A fresh collection must exist before PopulateCompanyList, which starts by calling Clear
        ' on it.
        mcolCompanys = New clsCompanys
        PopulateCompanyList()
        If lstCompany.SelectedIndex >= 0 Then
            objItem = lstCompany.Items(lstCompany.SelectedIndex)
            PopulateForm(objItem.ID, objItem.Value)
        End If
        ' The company list is made taller when the section frame is hidden.
        With gobjGlobalData.CurrentUser
            If Not gobjGlobalData.Bureau And Not gobjGlobalData.Specialist Then
                lstCompany.Height = TwipsToPixelsYNET(7000)
            Else
                lstCompany.Height = TwipsToPixelsYNET(4250)
            End If
        End With
        Populated = True
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.Initialise"
            ' Errors are re-raised with the adjusted source so that the Load handler reports them.
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Rebuilds lstCompany with the viewable companies that have at least one response file of the
    ''' current type in the directory. Each item's ID is PKCompany and its text is the client number
    ''' when client codes are on and the number is not empty, otherwise the name. lngNewCount is the
    ''' index of the last item added, and lngOldCount records it when that item is the global
    ''' current company.
    ''' </summary>
    Private Sub PopulateCompanyList()
        On Error GoTo ErrLabel
        Dim blnOK As Boolean
        Dim lngNewCount As Integer
        Dim lngOldCount As Integer
        Dim OldCursor As System.Windows.Forms.Cursor

        OldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        mcolCompanys.Clear()
        blnOK = ReturnCompaniesUserCanView(mcolCompanys)

        lngOldCount = -1
        lngNewCount = -1

        With lstCompany
            .Items.Clear()


            For Each mobjCompany In mcolCompanys.CollectionObj
                Select Case gobjGlobalData.FBIType
                    ' P45, P46 and WNU types are checked through INYearFileExists, which reads the
                    ' type from gobjGlobalData. All other types pass the type explicitly to
                    ' FBIFileExists. Both build the pattern with ReturnResponseFBIPattern and
                    ' search dlbDirectoryList.Path.
                    Case qgFBIType.qgFBIP45_1, qgFBIType.qgFBIP45_3, qgFBIType.qgFBIP46, qgFBIType.qgFBIWNU
                        If INYearFileExists(mobjCompany.CompanyName, mobjCompany.PKCompany) Then
                            If gobjGlobalData.CompanyClientCode And Len(mobjCompany.ClientNumber) > 0 Then
                                .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.ClientNumber))
                            Else
                                .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.CompanyName))
                            End If
                            lngNewCount = lngNewCount + 1

                            If mobjCompany.PKCompany = gobjGlobalData.CurrentCompany.PKCompany Then
                                lngOldCount = lngNewCount
                            End If
                        End If
                    Case Else
                        If FBIFileExists(gobjGlobalData.FBIType, mobjCompany.CompanyName, mobjCompany.PKCompany) Then
                            If gobjGlobalData.CompanyClientCode And Len(mobjCompany.ClientNumber) > 0 Then
                                .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.ClientNumber))
                            Else
                                .Items.Add(New DataItem(CStr(mobjCompany.PKCompany), mobjCompany.CompanyName))
                            End If
                            lngNewCount = lngNewCount + 1

                            If mobjCompany.PKCompany = gobjGlobalData.CurrentCompany.PKCompany Then
                                lngOldCount = lngNewCount
                            End If
                        End If
                End Select

            Next

            ' Display first item
            If .Items.Count > 0 Then
                ' Example: companies A (no file), B (file) and C (file, current) give B at 0 and C
                ' at 1, so lngOldCount is 1 and C is selected. If the current company is not
                ' listed, lngOldCount stays -1 and the first item is chosen.
                If lngOldCount = -1 Then
                    .SelectedIndex = 0
                Else
                    .SelectedIndex = lngOldCount
                End If
            End If
        End With

        System.Windows.Forms.Cursor.Current = OldCursor
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.PopulateCompanyList"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    ''' <summary>
    ''' Selects the user's current section in cboSection and shows its description; it does nothing
    ''' while the combo is empty.
    ''' </summary>
    Private Function SetDefaultValues() As Boolean
        On Error GoTo ErrLabel
        Dim strSection As String = ""

        If cboSection.Items.Count > 0 Then
            cboSection.SelectedIndex = GetListIndexFromItemDataCbo(cboSection, gobjGlobalData.CurrentUser.FKCurrentSection)
            SetSectionDescription(gobjGlobalData.CurrentUser.FKCurrentSection, strSection)
            txtDescription.Text = strSection
        End If
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.SetDefaultValues"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every Section through TorteTec in ascending order into mcolSections and rebuilds
    ''' cboSection from it. The result of the select call is overwritten by True at the end, so the
    ''' function returns True whenever no error is raised.
    ''' </summary>
    Private Function PopulateSections() As Boolean
        On Error GoTo ErrLabel

        Dim colSectionFilter As Collection
        Dim colSectionSortOrder As Collection
        Dim objSection As clsSection

        ' Create instance of collections
        mcolSections = New clsSections
        colSectionFilter = New Collection
        ' Create the filter
        colSectionFilter.Add("strSection")
        colSectionSortOrder = New Collection
        objSection = New clsSection
        ' Create the sort order
        colSectionSortOrder.Add(objSection.Description)
        ' Get the NAME from TORTETEC for the WHERE criteria
        PopulateSections = gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.qxeRETURN_FIELDS_IDENTITY_NAME, mcolSections, colSectionFilter, clsQTACBL.TorteTecSortOrderEnum.qxeSORT_ORDER_ASCENDING)
        ' Fill Section combo
        With cboSection
            .Items.Clear()
            If mcolSections.Count > 0 Then
                For Each objSection In mcolSections.CollectionObj
                    .Items.Add(New DataItem(CStr(objSection.PKSection), objSection.Section))
                Next

            End If
        End With
        PopulateSections = True
        Exit Function
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.PopulateSections"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Reports whether any file in the current directory matches the pattern built for the global
    ''' FBIType and the given company.
    ''' </summary>
    Private Function INYearFileExists(ByVal vstrCompanyName As String, ByVal vlngPKCompany As String) As Boolean


        On Error GoTo ErrLabel
        Dim strFileName As String = ""


        ReturnResponseFBIPattern(gobjGlobalData.FBIType, strFileName, vstrCompanyName, vlngPKCompany)

        If System.IO.Directory.GetFiles(dlbDirectoryList.Path, strFileName).Length > 0 Then
            INYearFileExists = True
        Else
            INYearFileExists = False
        End If
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.PopulateForm"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Builds the wildcard file pattern for a response of the given type into rstrFileName. For
    ''' example, P35 with company "Shop" and key 7 gives "Response P35 Shop 7.xml". RTI FPS gives
    ''' "Response RTIFPS*Shop*.xml", which leaves out the key. For a type with no Case, rstrFileName
    ''' keeps the value the caller passed in.
    ''' </summary>
    Private Function ReturnResponseFBIPattern(ByVal vlngFBIType As qgFBIType, ByRef rstrFileName As String, ByVal vstrCompanyName As String, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim strFBI As String = "Response "

        ' The name is passed ByVal, so any change made here stays in this function's copy.
        RemoveIllegalFileNameCharacters(vstrCompanyName)

        Select Case vlngFBIType
            Case qgFBIType.qgFBIP45_1
                rstrFileName = strFBI & "P45(1) * " & vstrCompanyName & " " & vlngPKCompany & ".xml"
            Case qgFBIType.qgFBIP45_3
                rstrFileName = strFBI & "P45(3) * " & vstrCompanyName & " " & vlngPKCompany & ".xml"
            Case qgFBIType.qgFBIP46
                rstrFileName = strFBI & "P46 *" & vstrCompanyName & " " & vlngPKCompany & ".xml"
            Case qgFBIType.qgFBIWNU
                rstrFileName = strFBI & "WNU *" & vstrCompanyName & " " & vlngPKCompany & ".xml"
            Case qgFBIType.qgFBIFullandComplete
                rstrFileName = strFBI & "EOY " & vstrCompanyName & " " & vlngPKCompany & ".xml"
            Case qgFBIType.qgFBIP38A
                rstrFileName = strFBI & "P38A " & vstrCompanyName & " " & vlngPKCompany & ".xml"
            Case qgFBIType.qgFBIP14
                rstrFileName = strFBI & "P14 *" & vstrCompanyName & " " & vlngPKCompany & ".xml"
            Case qgFBIType.qgFBIP35
                rstrFileName = strFBI & "P35 " & vstrCompanyName & " " & vlngPKCompany & ".xml"
            Case qgFBIType.qgFBICISVerification
                rstrFileName = strFBI & "CIS Verification * " & vstrCompanyName & " " & vlngPKCompany & ".xml"
            Case qgFBIType.qgFBICISMonthly
                ' The CIS monthly pattern has no space between "Return" and the name and puts the
                ' month wildcard after the key, for example "Response CIS Monthly ReturnShop 7
                ' Month*.xml".
                rstrFileName = strFBI & "CIS Monthly Return" & vstrCompanyName & " " & vlngPKCompany & " Month*.xml"
            Case qgFBIType.qgFBI_RTI_FPS
                rstrFileName = strFBI & "RTIFPS*" & vstrCompanyName & "*.xml"
            Case qgFBIType.qgFBI_RTI_EPS
                rstrFileName = strFBI & "RTIEPS*" & vstrCompanyName & "*.xml"
        End Select

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.ReturnResponseFBIPattern"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Returns True when at least one file in the current directory matches the pattern for the
    ''' given type and company. For CIS monthly the directory is enumerated again with the same
    ''' pattern, and the result is set True on the first match.
    ''' </summary>
    Private Function FBIFileExists(ByVal vlngFBIType As qgFBIType, ByVal vstrCompanyName As String, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim strFileName As String = ""
        Dim dpathinfo As System.IO.DirectoryInfo
        Dim alpFiles() As System.IO.FileInfo

        FBIFileExists = False

        Call ReturnResponseFBIPattern(vlngFBIType, strFileName, vstrCompanyName, vlngPKCompany)


        dpathinfo = New System.IO.DirectoryInfo(dlbDirectoryList.Path)

        alpFiles = dpathinfo.GetFiles(strFileName)

        If alpFiles.Length > 0 Then
            FBIFileExists = True
        End If
        If vlngFBIType = qgFBIType.qgFBICISMonthly Then
            Dim dpathinfomonthly As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(dlbDirectoryList.Path)
            Dim oFi As System.IO.FileInfo

            For Each oFi In dpathinfomonthly.GetFiles(strFileName)
                FBIFileExists = True
                Exit For
            Next
        End If
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.FBIFileExists"
            .Raise(.Number, .Source, .Description)
        End With

    End Function


    ''' <summary>
    ''' The list item's text may be a client number, so the real company name is looked up by key
    ''' before the pattern is built. If the key is not in mcolCompanys, the passed text is used as
    ''' is. The pattern becomes the stored Filter, the matching files are listed and the first is
    ''' selected, the buttons are reset and any previous response text is cleared.
    ''' </summary>
    Private Function PopulateForm(ByVal vlngPKCompany As Integer, ByVal vstrCompanyName As String) As Boolean

        On Error GoTo ErrLabel

        Dim strFileName As String = ""
        Dim objCompany As clsCompany

        lstSelection.Items.Clear()
        For Each objCompany In mcolCompanys.CollectionObj
            If objCompany.PKCompany = vlngPKCompany Then vstrCompanyName = objCompany.CompanyName
        Next
        Call ReturnResponseFBIPattern(gobjGlobalData.FBIType, strFileName, vstrCompanyName, vlngPKCompany)

        ' Stored so that double-clicking the directory list reloads the same company's files.
        Filter = strFileName
        PopulatelstSelection(Filter)

        If lstSelection.Items.Count > 0 Then
            lstSelection.SelectedIndex = 0
        End If
        Call EnableControls()
        ' Cleared so a response shown for the previous company is not left on screen or printed.
        lblError.Text = ""
        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.PopulateForm"
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    ''' <summary>
    ''' The errors button is usable only when there are files to read. Print is always disabled here
    ''' and is re-enabled only by RetrieveErrors.
    ''' </summary>
    Private Sub EnableControls()

        On Error GoTo ErrLabel

        If lstSelection.Items.Count > 0 Then
            cmdError.Enabled = True
        Else
            cmdError.Enabled = False
        End If
        cmdPrint.Enabled = False

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.EnableControls"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    ''' <summary>
    ''' Populated is saved, forced False around PopulateForm and then restored, so any cboSection
    ''' change raised during the reload is ignored. The selected key is also kept in mlngCompanyId.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompany.SelectedIndexChanged
        ' Variable initialisation
        Dim blnPopulated As Boolean
        Dim objItem As DataItem

        If lstCompany.SelectedIndex >= 0 Then
            blnPopulated = Populated
            Populated = False
            objItem = lstCompany.Items(lstCompany.SelectedIndex)
            mlngCompanyId = objItem.ID
            PopulateForm(objItem.ID, objItem.Value)
            Populated = blnPopulated
        End If
    End Sub


    ''' <summary>
    ''' Unchecking an option also raises this event, so only the option becoming checked does the
    ''' work.
    ''' </summary>
    Private Sub OptFBIType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptFBIType.CheckedChanged
        If eventSender.Checked Then
            Dim index As Short = OptFBIType.GetIndex(eventSender)
            Dim objItem As DataItem
            On Error GoTo ErrLabel
            Dim i As Integer
            ' The index of the checked option is stored directly as the FBIType, so option
            ' positions 0 to 9 must line up with the enum values.
            For i = 0 To 9
                If OptFBIType(i).Checked Then
                    gobjGlobalData.FBIType = i
                End If
            Next
            Call HideControls()

            ' Populate Company list
            mcolCompanys = New clsCompanys
            PopulateCompanyList()
            If lstCompany.SelectedIndex >= 0 Then
                objItem = lstCompany.Items(lstCompany.SelectedIndex)
                PopulateForm(objItem.ID, objItem.Value)
            Else
                ' When no company has a matching file, the file list is emptied so no stale file
                ' stays selectable.
                lstSelection.Items.Clear()

            End If
            EnableControls()
            Exit Sub
ErrLabel:
            With Err()
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.PopulateForm"
                .Raise(.Number, .Source, .Description)
            End With


        End If
    End Sub

    ''' <summary>
    ''' Shows the section frame only for bureau or specialist users. DoEvents processes pending
    ''' window messages, so the change is painted before the directory scans that callers run next.
    ''' </summary>
    Private Function HideControls() As Boolean

        On Error GoTo ErrLabel

        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            fraSection.Visible = True
        Else
            fraSection.Visible = False
        End If
        System.Windows.Forms.Application.DoEvents()

        Exit Function

ErrLabel:
        With Err()
            ' The source is replaced only when it exactly equals the assembly name, a
            ' case-sensitive test unlike the UCase checks elsewhere.
            If .Source = My.Application.Info.AssemblyName Then .Source = "frmViewFBIResponses.HideControls"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the file selected in lstSelection by its full path into an MSXML DOM with external
    ''' references left unresolved. It passes the serialised XML to ReturnResponseError, shows the
    ''' summary in lblError and enables printing.
    ''' </summary>
    Private Sub RetrieveErrors(ByVal vlngPKCompany As Integer)
        Dim xmlDoc As MSXML2.DOMDocument30 ' Will hold the original XML document
        Dim strXML As String ' Will hold the original XML document
        Dim strResponses As String

        On Error GoTo ErrLabel
        If lstSelection.SelectedItems.Count > 0 Then
            If lstSelection.Items.Count > 0 Then

                xmlDoc = New MSXML2.DOMDocument30
                xmlDoc.resolveExternals = False

                xmlDoc.load(lstSelection.SelectedItem.ToString)

                'Get the XML from the load
                strXML = xmlDoc.xml

                strResponses = ReturnResponseError(strXML)

                lblError.Text = strResponses

                cmdPrint.Enabled = True
            Else
                DisplayInformationMessage("There is no XML document matching this criteria.")
            End If
        Else
            DisplayInformationMessage("Please select an XML document.")
        End If

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.RetrieveErrors"
            .Raise(.Number, .Source, .Description)
        End With


    End Sub

    ''' <summary>
    ''' Summarises a GovTalk response. When the first Error element has text, the result is "Number
    ''' Location Text", for example "100 Body Invalid value". Otherwise it is "Correlation ID :
    ''' ABC123. ", a line break, then the success message or " Message successfully sent.". Without
    ''' a correlation ID an empty string is returned.
    ''' </summary>
    Public Function ReturnResponseError(ByVal vstrXML As String) As String

        Dim strErrorText As String
        Dim strErrorNumber As String
        Dim strErrorLocation As String
        Dim strCorrelationID As String
        Dim strResponseCode As String

        Dim xmlReturnDoc As MSXML2.DOMDocument30 ' Will hold the returned XML document
        Dim xmlNodeReturn As MSXML2.IXMLDOMNode

        Const CORRELATION_ID_NODE As String = "/GovTalkMessage/Header/MessageDetails/CorrelationID"
        Const RESPONSE_CODE_NODE As String = "/GovTalkMessage/Body/SuccessResponse/Message"
        Const ERROR_TEXT_NODE As String = "/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Text"
        Const ERROR_NUMBER_NODE As String = "/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Number"
        Const ERROR_LOCATION_NODE As String = "/GovTalkMessage/GovTalkDetails/GovTalkErrors/Error/Location"

        ReturnResponseError = ""
        On Error GoTo ErrLabel

        strResponseCode = ""

        xmlReturnDoc = New MSXML2.DOMDocument30
        xmlReturnDoc.resolveExternals = False

        'Get the XML from the load
        xmlReturnDoc.loadXML(vstrXML)

        ' A missing path makes selectSingleNode return Nothing, so reading .text raises error 91.
        ' The handler resumes at the next line and leaves the string unassigned, which Len counts
        ' as 0, so a response with no Error element takes the success branch.
        xmlNodeReturn = xmlReturnDoc.selectSingleNode(ERROR_TEXT_NODE)
        strErrorText = xmlNodeReturn.text

        xmlNodeReturn = xmlReturnDoc.selectSingleNode(ERROR_NUMBER_NODE)
        strErrorNumber = xmlNodeReturn.text

        xmlNodeReturn = xmlReturnDoc.selectSingleNode(ERROR_LOCATION_NODE)
        strErrorLocation = xmlNodeReturn.text

        If Len(strErrorText) = 0 Then
            xmlNodeReturn = xmlReturnDoc.selectSingleNode(CORRELATION_ID_NODE)
            strCorrelationID = xmlNodeReturn.text

            xmlNodeReturn = xmlReturnDoc.selectSingleNode(RESPONSE_CODE_NODE)
            ' A message equal to the correlation ID is treated as no message, so the default
            ' success text is used instead.
            If xmlNodeReturn.text <> strCorrelationID Then
                strResponseCode = xmlNodeReturn.text
            End If

            If Len(strResponseCode) = 0 Then
                strResponseCode = " Message successfully sent."

            End If

            If Len(strCorrelationID) > 0 Then
                ReturnResponseError = "Correlation ID : " & strCorrelationID & ". " & vbCrLf & strResponseCode
            End If
        Else
            ReturnResponseError = strErrorNumber & " " & strErrorLocation & " " & strErrorText
        End If


        Exit Function

ErrLabel:
        With Err()
            ' Error 91 comes from reading .text on a node that was not found; skipping it lets
            ' every absent node count as empty.
            If .Number = 91 Then
                Resume Next
            End If

            If .Number = -2147467259 Then
                ' General Error test when the xml cannot be found, but a patch has been applied or recreated, thus not found in the directory
                Resume Next
            End If


            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.ReturnResponseError"
            .Raise(.Number, .Source, .Description)
        End With

    End Function


    Private Sub dlbDirectoryList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlbDirectoryList.Click

    End Sub

    ''' <summary>
    ''' Repeats the type-change steps of OptFBIType_CheckedChanged without checking Checked. A click
    ''' that changes the option raises both events, so the list may be rebuilt twice.
    ''' </summary>
    Private Sub OptFBIType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptFBIType.Click

        On Error GoTo ErrLabel
        Dim i As Integer
        Dim objItem As DataItem
        For i = 0 To 9
            If OptFBIType(i).Checked Then
                gobjGlobalData.FBIType = i
            End If
        Next
        Call HideControls()

        ' Populate Company list
        mcolCompanys = New clsCompanys
        PopulateCompanyList()
        If lstCompany.SelectedIndex >= 0 Then
            objItem = lstCompany.Items(lstCompany.SelectedIndex)
            PopulateForm(objItem.ID, objItem.Value)
        Else
            lstSelection.Items.Clear()

        End If
        EnableControls()
        Exit Sub
ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.OptFBIType_Click"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub



    ''' <summary>
    ''' Relists the current directory using the stored Filter pattern.
    ''' </summary>
    Private Sub dlbDirectoryList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlbDirectoryList.DoubleClick
        PopulatelstSelection(Filter)
    End Sub

    Private Sub dlbDirectoryList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dlbDirectoryList.SelectedIndexChanged

    End Sub

    Private Sub _OptFBIType_9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptFBIType_9.CheckedChanged

    End Sub

    Private Sub lblError_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblError.Click

    End Sub

    Private Sub _OptFBIType_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptFBIType_0.CheckedChanged

    End Sub

    ''' <summary>
    ''' Sets the RTI FPS type directly rather than through an option index, then runs the same
    ''' rebuild chain. There is no Checked test, so it runs both when the option is checked and when
    ''' it is unchecked.
    ''' </summary>
    Private Sub optFPS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFPS.CheckedChanged
        On Error GoTo ErrLabel
        Dim objItem As DataItem

        'Set the FBI Type
        gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS

        Call HideControls()

        ' Populate Company list
        mcolCompanys = New clsCompanys
        PopulateCompanyList()
        If lstCompany.SelectedIndex >= 0 Then
            objItem = lstCompany.Items(lstCompany.SelectedIndex)
            PopulateForm(objItem.ID, objItem.Value)
        Else
            lstSelection.Items.Clear()

        End If
        EnableControls()

        Exit Sub

ErrLabel:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmViewFBIResponses.optFPS_CheckedChanged"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub


End Class
