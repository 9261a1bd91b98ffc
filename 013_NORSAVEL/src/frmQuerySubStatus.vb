' Lets the user pick one company, see how many items of each filing type are waiting for it, then
' either query their submission status or mark them as sent. The caller fills CompanyCollection
' with "name,id" strings before the form loads. Load lists those companies and selects one, and
' each selection reloads the per-type counts, enabling only the check boxes whose lookup
' succeeded. Every check box change recalculates whether the query button is enabled. The query
' button opens one modal status dialog per ticked type in a fixed order, each after setting shared
' global state; the sent button calls one update routine per ticked type.
Imports VELRERIX

Friend Class frmQuerySubStatus
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmQuerySubStatus"
    ''' <summary>
    ''' Set to True only once Initialise has filled the list, the counts and the control states;
    ''' nothing shown here reads it back.
    ''' </summary>
    Private mblnPopulated As Boolean
    Private mcolCompanys As clsCompanys
    Private mobjCompany As clsCompany
    ''' <summary>
    ''' Holds strings of the form "company name,company id", read 1-based by PopulateCompanyList; it
    ''' must be assigned before Load runs, because Load reads its Count.
    ''' </summary>
    Private mcolCompanyCollection As Collection
    ''' <summary>
    ''' True while the global website and test flag hold test values that this form applied; the two
    ''' fields below keep the values that were there before, so they can be restored.
    ''' </summary>
    Private mblnTestApplied As Boolean
    Private mstrSavedWebsite As String
    Private mblnSavedFBITest As Boolean

    ''' <summary>
    ''' Must be set by the caller before the form is shown, because Load reads the collection
    ''' straight away.
    ''' </summary>
    Public Property CompanyCollection() As Collection
        Get
            CompanyCollection = mcolCompanyCollection
        End Get

        Set(ByVal Value As Collection)
            mcolCompanyCollection = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed so the caller can check whether the form finished its own initialisation.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get

        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property


    ''' <summary>
    ''' Each type check box handler does the same thing: it recalculates whether the query button
    ''' may be enabled. That is why ticking or clearing a box by code, as the select, deselect and
    ''' populate routines do, also updates the button.
    ''' </summary>
    Private Sub chkFullComplete_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkFullComplete.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

' Errors raised with the default source "NORSAVEL" are renamed to this handler so the message
' shows where they came from. Other sources are kept. Event handlers display the error themselves.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkFullandComplete_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkMonthlyReturn_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkMonthlyReturn.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkMonthlyReturn_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkP14Part_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkP14Part.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkP14Part_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkP35Part_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkP35Part.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkP35Part_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkP38A_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkP38A.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkP38A_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkP451_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkP451.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkP451_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkP453_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkP453.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkP453_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkP46_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkP46.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkP46_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkP46Expat_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkP46Expat.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkP46Expat_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkVerification_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkVerification.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkVerification_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    Private Sub chkWNU_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkWNU.CheckStateChanged
        On Error GoTo ErrLabel

        EnableQueryStatus()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.chkWNU_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Closing goes through the normal form close, so nothing on this form is restored here; test
    ''' globals applied by a query stay in place.
    ''' </summary>
    Private Sub cmdClose_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdClose.Click
        On Error GoTo ErrLabel

        Me.Close()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.cmdClose_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Applies or restores the test settings, loads the selected company's credentials into the
    ''' globals, then opens one status dialog per ticked type. The dialogs are modal, so they run
    ''' one after another, not in parallel.
    ''' </summary>
    Private Sub cmdQueryStatus_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdQueryStatus.Click
        On Error GoTo ErrLabel

        If chkTestWebsite.CheckState = CheckState.Checked Then
            ' Switches the globals to test values, keeping the earlier values so they are put back
            ' when a later query runs with the box unchecked.
            If Not mblnTestApplied Then
                ' The guard means only the first checked run saves originals; a second checked run
                ' would otherwise save the test values themselves and make restoring impossible.
                mstrSavedWebsite = gobjGlobalData.TestWebsite
                mblnSavedFBITest = gobjGlobalData.FBITest
                mblnTestApplied = True
            End If
            gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
            gobjGlobalData.FBITest = True
        ElseIf mblnTestApplied Then
            gobjGlobalData.TestWebsite = mstrSavedWebsite
            gobjGlobalData.FBITest = mblnSavedFBITest
            mblnTestApplied = False
        End If

        Dim objCompanys As New clsCompanys
        With objCompanys
            Dim vlngPKCompany As DataItem
            ' Uses the single selected list entry; its ID is the company key as a string,
            ' converted with CInt below.
            vlngPKCompany = lstCompany.Items(lstCompany.SelectedIndex)

            ' If the company record can't be selected, the method ends quietly with no dialog and
            ' no message.
            If Not gobjVELRERIX.TorteTecSelectEntity("Company", CInt(vlngPKCompany.ID), objCompanys) Then
                Exit Sub
            End If

            ' Only the first entry of the 1-based result is used for the sender id and password
            ' globals, which every dialog opened below shares.
            gobjGlobalData.SenderID = objCompanys(1).SenderId
            gobjGlobalData.Password = objCompanys(1).AuthenicationValue

            ' Each block overwrites the shared type global just before creating its dialog, so
            ' after the method ends the global holds the last type queried. For example, with P46
            ' and WNU ticked, the P46 dialog appears first and the WNU dialog only after it
            ' closes.
            If chkP451.CheckState = CheckState.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBIP451
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    ' The dialog is opened in query mode with its status timer already running and
                    ' its submit button disabled.
                    .ShowDialog()
                End With
            End If

            If chkP453.CheckState = CheckState.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBIP453
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    .ShowDialog()
                End With

            End If

            If chkP46.CheckState = CheckState.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBIP46
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    .ShowDialog()
                End With

            End If

            If chkP46Expat.CheckState = CheckState.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    .ShowDialog()
                End With

            End If


            If chkWNU.CheckState = CheckState.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBIWNU
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    .ShowDialog()
                End With
            End If

            ' The monthly, verification and P38A dialogs are also given the company key directly;
            ' the other types get only the globals.
            If chkMonthlyReturn.CheckState = CheckState.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    vlngPKCompany = lstCompany.Items(lstCompany.SelectedIndex)
                    .PKCompany = CInt(vlngPKCompany.ID)
                    .ShowDialog()
                End With
            End If

            If chkVerification.CheckState = CheckState.Checked Then
                gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    vlngPKCompany = lstCompany.Items(lstCompany.SelectedIndex)
                    .PKCompany = CInt(vlngPKCompany.ID)
                    .ShowDialog()
                End With
            End If

            If chkFullComplete.CheckState = CheckState.Checked Then

                gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    .ShowDialog()
                End With
            End If

            If chkP38A.CheckState = CheckState.Checked Then

                gobjGlobalData.FBIType = qgFBIType.qgFBIP38A
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    vlngPKCompany = lstCompany.Items(lstCompany.SelectedIndex)
                    .PKCompany = CInt(vlngPKCompany.ID)
                    .ShowDialog()
                End With
            End If

            If chkP35Part.CheckState = CheckState.Checked Then

                gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    .ShowDialog()
                End With
            End If

            If chkP14Part.CheckState = CheckState.Checked Then

                gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part
                Dim org = New frmFBIMain
                With org
                    .QuerySubmissionStatus = True
                    .tmrQueryStatus.Enabled = True
                    .cmdSubmit.Enabled = False
                    .ShowDialog()
                End With

            End If

        End With

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.cmdSelectAll_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Ticks a type only when its count box holds text. PopulateCurrentCompany clears that box when
    ''' the lookup fails, so only types with data are ticked; boxes already ticked are left alone.
    ''' Each tick fires the check handler, which enables the query button.
    ''' </summary>
    Private Sub cmdSelectAll_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSelectAll.Click
        On Error GoTo ErrLabel

        If Len(txtP451.Text) > 0 Then
            chkP451.CheckState = CheckState.Checked
        End If

        If Len(txtP453.Text) > 0 Then
            chkP453.CheckState = CheckState.Checked
        End If

        If Len(txtP46.Text) > 0 Then
            chkP46.CheckState = CheckState.Checked
        End If

        If Len(txtWNU.Text) > 0 Then
            chkWNU.CheckState = CheckState.Checked
        End If

        If Len(txtMonthlyReturn.Text) > 0 Then
            chkMonthlyReturn.CheckState = CheckState.Checked
        End If

        If Len(txtVerification.Text) > 0 Then
            chkVerification.CheckState = CheckState.Checked
        End If

        If Len(txtFullComplete.Text) > 0 Then
            chkFullComplete.CheckState = CheckState.Checked
        End If

        If Len(txtP38A.Text) > 0 Then
            chkP38A.CheckState = CheckState.Checked
        End If

        If Len(txtP35Part.Text) > 0 Then
            chkP35Part.CheckState = CheckState.Checked
        End If

        If Len(txtP14Part.Text) > 0 Then
            chkP14Part.CheckState = CheckState.Checked
        End If


        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.cmdSelectAll_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub


    ''' <summary>
    ''' Clearing each box fires its check handler, so the query button ends disabled unless the P46
    ''' expat box, which this list leaves alone, is still ticked.
    ''' </summary>
    Private Sub cmdDeselectAll_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDeselectAll.Click
        On Error GoTo ErrLabel

        chkP451.CheckState = CheckState.Unchecked
        chkP453.CheckState = CheckState.Unchecked
        chkP46.CheckState = CheckState.Unchecked
        chkWNU.CheckState = CheckState.Unchecked
        chkMonthlyReturn.CheckState = CheckState.Unchecked
        chkVerification.CheckState = CheckState.Unchecked
        chkFullComplete.CheckState = CheckState.Unchecked
        chkP38A.CheckState = CheckState.Unchecked
        chkP35Part.CheckState = CheckState.Unchecked
        chkP14Part.CheckState = CheckState.Unchecked


        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.cmdDeselectAll_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Delegates to SetPendingToSent; the handler here only renames and shows any error.
    ''' </summary>
    Private Sub cmdSent_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSent.Click
        On Error GoTo ErrLabel

        SetPendingToSent()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.cmdSent_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub
    ''' <summary>
    ''' Builds a key list for the selected company, runs one update routine per ticked type, and
    ''' collects one line per successful update into a single information message.
    ''' </summary>
    Private Sub SetPendingToSent()
        On Error GoTo ErrLabel

        Dim lngRecordCount As Integer
        Dim lngCounter As Integer
        Dim objDataitem As DataItem
        Dim lngPKCompany As String = ""
        Dim strMessage As String = ""
        With lstCompany

            If .Items.Count > 0 Then

                ' Walks every list position but reads the entry at SelectedIndex, so the key comes
                ' from the selected company, with a trailing comma added.
                For lngCounter = 0 To .Items.Count - 1
                    If lstCompany.GetSelected(lngCounter) Then
                        objDataitem = lstCompany.Items(lstCompany.SelectedIndex)
                        lngPKCompany = objDataitem.ID & ","
                    End If
                Next lngCounter

                ' Drops the trailing comma and wraps the rest in brackets, for example an ID of 42
                ' gives "42," then "(42)".
                lngPKCompany = "(" & LeftString(lngPKCompany, Len(lngPKCompany) - 1) & ")"

                ' Each update routine fills lngRecordCount with the number of rows it changed; a
                ' failed update adds no line to the message.
                If chkP451.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateP451ToSent(lngPKCompany, lngRecordCount) Then
                        ' This first line is assigned rather than appended, which starts the
                        ' message text; every later type appends to it.
                        strMessage = lngRecordCount & " Records updated for P45 part 1." & vbNewLine
                    End If

                End If

                If chkP453.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateP453ToSent(lngPKCompany, lngRecordCount) Then
                        strMessage = strMessage & lngRecordCount & " Records updated for P45 part 3." & vbNewLine
                    End If

                End If


                If chkP46.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateP46ToSent(lngPKCompany, lngRecordCount) Then
                        strMessage = strMessage & lngRecordCount & " Records updated for P46." & vbNewLine
                    End If

                End If

                If chkWNU.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateWNUToSent(lngPKCompany, lngRecordCount) Then
                        strMessage = strMessage & lngRecordCount & " Records updated for WNU." & vbNewLine
                    End If

                End If

                If chkVerification.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateCisVerToSent(lngPKCompany, lngRecordCount) Then
                        strMessage = strMessage & lngRecordCount & " Records updated for CIS Verification." & vbNewLine
                    End If

                End If

                If chkMonthlyReturn.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateCisMonthlyToSent(lngPKCompany, lngRecordCount) Then
                        strMessage = strMessage & lngRecordCount & " Records updated for CIS Monthly." & vbNewLine
                    End If

                End If

                If chkFullComplete.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateFullCompToSent(lngPKCompany, lngRecordCount) Then
                        strMessage = strMessage & lngRecordCount & " Records updated for Full and Complete." & vbNewLine
                    End If

                End If

                If chkP38A.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateP38AToSent(lngPKCompany, lngRecordCount) Then
                        strMessage = strMessage & lngRecordCount & " Records updated for P38A." & vbNewLine
                    End If

                End If

                If chkP35Part.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateP35ToSent(lngPKCompany, lngRecordCount) Then
                        strMessage = strMessage & lngRecordCount & " Records updated for P35 Part." & vbNewLine
                    End If

                End If

                If chkP14Part.CheckState = CheckState.Checked Then
                    If gobjVELRERIX.TorteTecUpdateP14ToSent(lngPKCompany, lngRecordCount) Then
                        strMessage = strMessage & lngRecordCount & " Records updated for P14 Part." & vbNewLine
                    End If

                End If

                ' When no ticked update succeeds, no message is shown at all.
                If Len(strMessage) > 0 Then
                    Call DisplayInformationMessage(strMessage)
                End If

            End If
        End With


        Exit Sub


ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.SetPendingToSent"
            End If

            Call DisplayErrorMessage(Err)

        End With

    End Sub

    ''' <summary>
    ''' F1 shows help for this form; a form only receives keys while a child control has focus if
    ''' its KeyPreview is set.
    ''' </summary>
    Private Sub frmQuerySubStatus_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode

            Case Keys.F1
                ShowHelp(Me)
        End Select
    End Sub
    ''' <summary>
    ''' Initialise re-raises its errors, so any failure during setup is displayed here, once.
    ''' </summary>
    Private Sub frmQuerySubStatus_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        On Error GoTo ErrLabel

        Call Initialise()

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.Form_Load"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Runs the setup steps in a fixed order: the list must be filled before PopulateForm can pick
    ''' a company, and the counts must exist before the boxes are made read-only.
    ''' </summary>
    Private Function Initialise() As Boolean
        On Error GoTo ErrLabel

        Call DisplayFormIcon(Me)
        ' The test website box is shown and pre-ticked only when this local directory exists;
        ' otherwise it is hidden.
        If System.IO.Directory.Exists("C:\TALMEVIK Developer") Then
            chkTestWebsite.Visible = True
            chkTestWebsite.CheckState = CheckState.Checked
        Else
            chkTestWebsite.Visible = False

        End If
        Call PopulateCompanyList()

        Call PopulateForm()

        Call EnableControls()

        ' Reached only if every step above finished without raising.
        Populated = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.Initialise"
            End If
            ' Helper routines re-raise with the renamed source instead of displaying, so the event
            ' handler that called them reports the error once.
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Splits each "name,id" string at its first comma into a list entry whose ID is the key and
    ''' whose text is the name, showing a wait cursor while it runs.
    ''' </summary>
    Private Sub PopulateCompanyList()
        On Error GoTo ErrLabel

        Dim lngCounter As Integer
        Dim lngPKCompany As Integer
        Dim lngDelimPos As Integer
        Dim strCompany As String
        Dim strCurrentCompany As String

        With Me.lstCompany
            Dim datCurrentCursor As System.Windows.Forms.Cursor
            datCurrentCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


            .Items.Clear()
            For lngCounter = 1 To mcolCompanyCollection.Count

                strCurrentCompany = CStr(mcolCompanyCollection.Item(lngCounter))
                ' For example "North Ltd,17" has its comma at position 9, giving the name "North
                ' Ltd" and the key 17; text after the comma that isn't a whole number makes CInt
                ' raise.
                lngDelimPos = InStr(strCurrentCompany, ",")
                strCompany = LeftString(strCurrentCompany, lngDelimPos - 1)
                lngPKCompany = CInt(RightString(strCurrentCompany, Len(strCurrentCompany) - lngDelimPos))
                .Items.Add(New DataItem(CStr(lngPKCompany), strCompany))
            Next lngCounter
            ' Selecting the first entry fires SelectedIndexChanged, which loads that company's
            ' counts before PopulateForm runs.
            If .Items.Count > 0 Then .SelectedIndex = 0

            ' On an error the jump to ErrLabel skips this line, so the wait cursor is not put
            ' back.
            System.Windows.Forms.Cursor.Current = datCurrentCursor

        End With

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.PopulateCompanyList"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Sub

    ''' <summary>
    ''' Chooses which company to show first: the global current company when it appears in a list of
    ''' two or more, else the first entry. An empty list leaves everything untouched.
    ''' </summary>
    Private Sub PopulateForm()
        On Error GoTo ErrLabel

        Dim blnFound As Boolean

        Dim objItem As DataItem
        Dim lngCounter As Integer
        'get current company, may have been pass in
        If lstCompany.Items.Count > 1 Then
            For lngCounter = 0 To lstCompany.Items.Count - 1
                objItem = CType(lstCompany.Items.Item(lngCounter), DataItem)
                ' Compares the string ID as a Double against the current company's key.
                If CDbl(objItem.ID) = gobjGlobalData.CurrentCompany.PKCompany Then
                    lstCompany.SelectedIndex = lngCounter
                    PopulateCurrentCompany(CInt(objItem.ID))
                    blnFound = True
                    Exit For
                End If
            Next
            ' With no match, the first entry is selected again and its counts reloaded.
            If Not blnFound Then
                lstCompany.SelectedIndex = 0
                objItem = lstCompany.Items(0)
                PopulateCurrentCompany(CInt(objItem.ID))
            End If

        ElseIf lstCompany.Items.Count = 1 Then
            ' With one entry, index 0 is already selected from PopulateCompanyList, so no change
            ' event fires and the counts are loaded directly.
            lstCompany.SelectedIndex = 0
            objItem = lstCompany.Items(0)
            PopulateCurrentCompany(CInt(objItem.ID))
        End If

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Sub

    ''' <summary>
    ''' Always returns False, boxed as an Object.
    ''' </summary>
    Public Function SetDefaults() As Object
        SetDefaults = False
    End Function


    ''' <summary>
    ''' Makes every count box shown here read-only so the counts can only come from the lookups; the
    ''' P46 expat box is not in this list.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo ErrLabel

        With Me

            txtP451.ReadOnly = True
            txtP453.ReadOnly = True
            txtP46.ReadOnly = True
            txtWNU.ReadOnly = True
            txtVerification.ReadOnly = True
            txtMonthlyReturn.ReadOnly = True
            txtFullComplete.ReadOnly = True
            txtP38A.ReadOnly = True
            txtP35Part.ReadOnly = True
            txtP14Part.ReadOnly = True

        End With
        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Sub

    ''' <summary>
    ''' For each filing type, runs its polling lookup for the given company. On success the count
    ''' goes into the type's text box and its check box is enabled; on failure the text is cleared
    ''' and the box is disabled and unticked. Returns True when all lookups ran without raising.
    ''' </summary>
    Private Function PopulateCurrentCompany(vlngPKCompany As Integer) As Boolean
        On Error GoTo ErrLabel

        Dim objemployees As New clsEmployees
        ' For example, if the P45 part 1 lookup returns True with 3 employees, the box shows "3"
        ' and can be ticked.
        If gobjVELRERIX.TorteTecSelectP451forPolling(objemployees, vlngPKCompany) Then
            txtP451.Text = objemployees.Count
            chkP451.Enabled = True
        Else
            txtP451.Text = ""
            chkP451.Enabled = False
            ' Unticking here fires the check handler, so a type that just lost its data also
            ' updates the query button.
            chkP451.CheckState = CheckState.Unchecked
        End If

        Dim objeoytotals As clsEoytotals
        Dim objP14Part As clsP38ACorrelationIDs
        Dim objP46Declarations As clsP46Declarations
        Dim objP46ExPatDeclarations As clsP46ExPatDeclarations

        Dim objpreviousemployments As New clsPreviousEmployments

        If gobjVELRERIX.TorteTecSelectP453forPolling(objpreviousemployments, vlngPKCompany) Then
            txtP453.Text = objpreviousemployments.Count
            chkP453.Enabled = True
        Else
            txtP453.Text = ""
            chkP453.Enabled = False
            chkP453.CheckState = CheckState.Unchecked
        End If

        objP46Declarations = New clsP46Declarations
        If gobjVELRERIX.TorteTecSelectP46forPolling(objP46Declarations, vlngPKCompany) Then
            txtP46.Text = objP46Declarations.Count
            chkP46.Enabled = True
        Else
            txtP46.Text = ""
            chkP46.Enabled = False
            chkP46.CheckState = CheckState.Unchecked
        End If

        objP46ExPatDeclarations = New clsP46ExPatDeclarations
        If gobjVELRERIX.TorteTecSelectP46ExpatforPolling(objP46ExPatDeclarations, vlngPKCompany) Then
            txtP46ExPat.Text = objP46ExPatDeclarations.Count
            chkP46Expat.Enabled = True
        Else
            txtP46ExPat.Text = ""
            chkP46Expat.Enabled = False
            chkP46Expat.CheckState = CheckState.Unchecked
        End If

        objemployees = New clsEmployees
        If gobjVELRERIX.TorteTecSelectWNUforPolling(objemployees, vlngPKCompany) Then
            txtWNU.Text = objemployees.Count
            chkWNU.Enabled = True
        Else
            txtWNU.Text = ""
            chkWNU.Enabled = False
            chkWNU.CheckState = CheckState.Unchecked
        End If

        objeoytotals = New clsEoytotals
        If gobjVELRERIX.TorteTecSelectCISMonthlyReturnPolling(vlngPKCompany, objeoytotals) Then
            txtMonthlyReturn.Text = objeoytotals.Count
            chkMonthlyReturn.Enabled = True
        Else
            txtMonthlyReturn.Text = ""
            chkMonthlyReturn.Enabled = False
            chkMonthlyReturn.CheckState = CheckState.Unchecked
        End If
        objemployees = New clsEmployees

        If gobjVELRERIX.TorteTecSelectCISVerificationPolling(vlngPKCompany, objemployees) Then
            txtVerification.Text = objemployees.Count
            chkVerification.Enabled = True
        Else
            txtVerification.Text = ""
            chkVerification.Enabled = False
            chkVerification.CheckState = CheckState.Unchecked
        End If


        Dim objFullComplete As New clsCompanys
        ' The full and complete, P35 part and P14 part counts all come from the same company
        ' lookup keyed by filing type, each into a fresh collection.
        If gobjVELRERIX.TorteTecSelectCompanyByFBIType(clsQTACBL.qgFBIType.qgFBIFullandComplete, objFullComplete, vlngPKCompany) Then
            txtFullComplete.Text = objFullComplete.Count
            chkFullComplete.Enabled = True
        Else
            txtFullComplete.Text = ""
            chkFullComplete.Enabled = False
            chkFullComplete.CheckState = CheckState.Unchecked
        End If

        objP14Part = New clsP38ACorrelationIDs
        If gobjVELRERIX.TorteTecSelectP38AforPolling(vlngPKCompany, objP14Part) Then
            txtP38A.Text = objP14Part.Count
            chkP38A.Enabled = True
        Else
            txtP38A.Text = ""
            chkP38A.Enabled = False
            chkP38A.CheckState = CheckState.Unchecked
        End If

        objFullComplete = New clsCompanys
        If gobjVELRERIX.TorteTecSelectCompanyByFBIType(clsQTACBL.qgFBIType.qgFBIP35Part, objFullComplete, vlngPKCompany) Then
            txtP35Part.Text = objFullComplete.Count
            chkP35Part.Enabled = True
        Else
            txtP35Part.Text = ""
            chkP35Part.Enabled = False
            chkP35Part.CheckState = CheckState.Unchecked
        End If

        objFullComplete = New clsCompanys
        If gobjVELRERIX.TorteTecSelectCompanyByFBIType(clsQTACBL.qgFBIType.qgFBIP14Part, objFullComplete, vlngPKCompany) Then
            txtP14Part.Text = objFullComplete.Count
            chkP14Part.Enabled = True
        Else
            txtP14Part.Text = ""
            chkP14Part.Enabled = False
            chkP14Part.CheckState = CheckState.Unchecked
        End If
        ' Returning here keeps the normal path from falling into the error handler below.
        Return True

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.PopulateCurrentCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' Reloads every type count for the newly selected company under a wait cursor, so check box
    ''' states follow the selection.
    ''' </summary>
    Private Sub lstCompany_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstCompany.SelectedIndexChanged
        On Error GoTo ErrLabel

        Dim vlngPKCompany As DataItem

        With lstCompany
            Dim datCurrentCursor As System.Windows.Forms.Cursor
            datCurrentCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


            ' Read from SelectedIndex; a selection of -1 raises here and the error is displayed
            ' instead.
            vlngPKCompany = lstCompany.Items(lstCompany.SelectedIndex)

            PopulateCurrentCompany(CInt(vlngPKCompany.ID))

            System.Windows.Forms.Cursor.Current = datCurrentCursor

        End With

        Exit Sub

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.lstCompany_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub

    ''' <summary>
    ''' Enables the query button when at least one type is ticked and disables it otherwise. It runs
    ''' after every tick change, so the button always matches the boxes.
    ''' </summary>
    Private Function EnableQueryStatus() As Boolean
        On Error GoTo ErrLabel

        ' The query button is enabled only while at least one of these eleven boxes is ticked.
        If chkP451.CheckState = CheckState.Checked Or chkP453.CheckState = CheckState.Checked Or chkP46.CheckState = CheckState.Checked Or chkP46Expat.CheckState = CheckState.Checked Or chkWNU.CheckState = CheckState.Checked _
        Or chkMonthlyReturn.CheckState = CheckState.Checked Or chkVerification.CheckState = CheckState.Checked _
        Or chkFullComplete.CheckState = CheckState.Checked Or chkP38A.CheckState = CheckState.Checked Or chkP35Part.CheckState = CheckState.Checked Or chkP14Part.CheckState = CheckState.Checked Then
            cmdQueryStatus.Enabled = True
        Else
            cmdQueryStatus.Enabled = False
        End If

        ' Returns True on every normal exit; an error is re-raised to the check handler that
        ' called it.
        EnableQueryStatus = True

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmQuerySubStatus.EnableQueryStatus"
            End If
            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

End Class
