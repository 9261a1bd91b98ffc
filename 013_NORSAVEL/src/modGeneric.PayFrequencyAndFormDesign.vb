' Helpers for a payroll front end: turning pay-frequency lookup text into qgPayFrequencyEnum,
' checking a NI code letter against a tax year, naming report categories, choosing a default pay
' period, giving the short period unit and creating export folders. It also styles forms by
' control name: AdjustFormControls walks the control tree and calls SetFormDesign on each child,
' which gets its colours from ConvertHexToRGB. GetPopularPayPeriodForCurrentCompany reads the
' shared gobjGlobalData and gObjReportValues state, and for some reports it changes the global
' UseSystemDate flag for a time and then restores it. Most error handlers rename Err.Source when
' it holds the project or assembly name and then raise the error again, so callers see which
' routine failed.
Imports System.Data.SqlClient
Imports VELRERIX
Imports TelreNia1718
Imports NORSAVEL.FrmMain
Imports NORSAVEL.modEmailAttachments
Imports NORSAVEL.modEnums
Imports System.IO
Imports NORSAVEL.modJO
Imports NORSAVEL.modReports

Partial Module modGeneric

    ''' <summary>
    ''' Maps one LUPayFrequency key to the enum. It reads the first item (index 1) of the collection
    ''' that the lookup fills. The text is upper-cased first, so "Weekly", "weekly" and "WEEKLY" all
    ''' give qgPayFrequencyWeekly.
    ''' </summary>
    Public Function ReturnPayFrequencyEnumForLUPKPayFrequency(vlngFKLUPayFrequency As Integer) As qgPayFrequencyEnum

        Dim objCompanys As clsCompanys
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim enmPayFrequency As qgPayFrequencyEnum

        ' Stays None when the lookup returns False or when the text is not one of the seven listed
        ' values.
        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone
        objLUPayFrequencys = New clsLUPayFrequencys

        If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, objLUPayFrequencys) Then

            Select Case UCase$(objLUPayFrequencys(1).PayFrequency)

                Case "MONTHLY"
                    enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly

                Case "WEEKLY"
                    enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly

                Case "2-WEEKLY"
                    enmPayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly

                Case "4-WEEKLY"
                    enmPayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly

                Case "QUARTERLY"
                    enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly

                Case "HALF-YEARLY"
                    enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly

                Case "ANNUAL"
                    enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually

                Case Else
                    enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone

            End Select

        End If

        objLUPayFrequencys = Nothing

        Return enmPayFrequency

    End Function

    ''' <summary>
    ''' Same mapping as the function above, reached in two steps: the company record is read first,
    ''' then its FKLUPayFrequency key is looked up. Any change to the text-to-enum cases must be
    ''' made in both functions.
    ''' </summary>
    Public Function ReturnPayFrequencyForCompany(vlngPKCompany As Integer) As qgPayFrequencyEnum

        Dim objCompanys As clsCompanys
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim enmPayFrequency As qgPayFrequencyEnum

        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone
        objCompanys = New clsCompanys

        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objCompanys) Then

            objLUPayFrequencys = New clsLUPayFrequencys

            ' FKLUPayFrequency is converted with CInt. If the second lookup returns False, the
            ' result stays None, the same as when the company lookup fails.
            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(objCompanys(1).FKLUPayFrequency), objLUPayFrequencys) Then

                Select Case UCase$(objLUPayFrequencys(1).PayFrequency)

                    Case "MONTHLY"
                        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly

                    Case "WEEKLY"
                        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly

                    Case "2-WEEKLY"
                        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly

                    Case "4-WEEKLY"
                        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly

                    Case "QUARTERLY"
                        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly

                    Case "HALF-YEARLY"
                        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly

                    Case "ANNUAL"
                        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually

                    Case Else
                        enmPayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone

                End Select

            End If

        End If

        objLUPayFrequencys = Nothing

        Return enmPayFrequency

    End Function

    ''' <summary>
    ''' Returns True when the letter is allowed for the tax year. The list used for the check goes
    ''' back through rstrValidNICodesForTaxYear, so callers can show it in a message.
    ''' </summary>
    Public Function ValidNICodeForTaxYear(ByVal vstrNICodeLetter As String, ByVal vstrTaxYear As String, ByRef rstrValidNICodesForTaxYear As String) As Boolean

        On Error GoTo ErrorHandler

        ValidNICodeForTaxYear = False

        ' Tax-year text must match exactly, including the hyphen and four-digit years. The letter
        ' check below is case-sensitive, so "a" fails even when "A" is listed.
        Select Case vstrTaxYear
            Case "2009-2010", "2010-2011", "2011-2012"
                rstrValidNICodesForTaxYear = "A|B|C|D|E|F|G|J|L|S|X"
            Case "2012-2013", "2013-2014", "2014-2015"
                rstrValidNICodesForTaxYear = "A|B|C|D|E|J|L|X"
            Case "2015-2016"
                rstrValidNICodesForTaxYear = "A|B|C|D|E|I|J|K|L|M|X|Z"
            Case Else
                rstrValidNICodesForTaxYear = "A|B|C|H|J|M|X|Z"
        End Select

        ' The letter is valid when it is one of the entries in the pipe-separated list for the year.
        ' Tax years later than 2015-2016, or any unlisted text, use the last list. The list is
        ' always returned through the ByRef argument, even when the check fails.
        If Array.IndexOf(rstrValidNICodesForTaxYear.Split("|"c), vstrNICodeLetter) >= 0 Then
            ValidNICodeForTaxYear = True
        End If

        Exit Function

ErrorHandler:
        ' Errors raised here get this routine's name as their source before being raised again. An
        ' error from outside the project keeps its own source.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modGeneric.ValidNICodeForTaxYear"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Removes any "#" and reads three two-digit hex pairs as red, green and blue. For example,
    ''' "448eef" gives 68, 142 and 239. Color.FromArgb with three arguments gives a fully opaque
    ''' colour.
    ''' </summary>
    Public Function ConvertHexToRGB(ByVal vstrHexColor As String) As Color

        Dim intRed, intBlue, intGreen As String

        vstrHexColor = Replace(vstrHexColor, "#", "")

        intRed = Val("&H" & Mid$(vstrHexColor, 1, 2))
        intGreen = Val("&H" & Mid$(vstrHexColor, 3, 2))
        intBlue = Val("&H" & Mid$(vstrHexColor, 5, 2))

        ConvertHexToRGB = Color.FromArgb(intRed, intGreen, intBlue)

    End Function

    ''' <summary>
    ''' Styles every control below vctlControl, at any depth, but not vctlControl itself. Each child
    ''' is styled before its own children are visited. Returns True once the whole tree is done.
    ''' </summary>
    Public Function AdjustFormControls(ByVal vctlControl As Control) As Boolean
        'this doesn't make a lot of sense as we are looping within the loop.
        'However, if anything more in depth is required, will need to do it within this function
        On Error GoTo ErrorHandler

        Dim ctlControl As Control

        ' A container is styled by SetFormDesign like any other control, then the function calls
        ' itself on the container to reach the controls inside it.
        For Each ctlControl In vctlControl.Controls
            If ctlControl.Controls.Count > 0 Then
                SetFormDesign(ctlControl)
                AdjustFormControls(ctlControl)
            Else
                SetFormDesign(ctlControl)
            End If
        Next


        AdjustFormControls = True
        Exit Function

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modGeneric.AdjustFormControls"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Chooses styles from substrings of the lower-cased control name. Names that match nothing are
    ''' left unchanged.
    ''' </summary>
    Private Function SetFormDesign(ByVal vctlControl As Control) As Boolean

        'TitleH1
        'HMegaMessage
        'H2
        'Body
        'RedBackPanel
        'EventBtn
        'CloseBtn
        'C (Button'
        'D 
        'E

        On Error GoTo ErrorHandler

        ' The text checks are separate If blocks, not an ElseIf chain. A name that matches more
        ' than one, such as one holding both "_h1" and "_body", gets the ForeColor and Font of the
        ' later block.
        If vctlControl.Name.ToLower.Contains("_h1") = True Then
            vctlControl.ForeColor = ConvertHexToRGB("ffffff")
            vctlControl.Font = New System.Drawing.Font("Segoe UI", 21.75, System.Drawing.FontStyle.Regular)
        End If
        If vctlControl.Name.ToLower.Contains("_hmega") = True Then
            vctlControl.ForeColor = ConvertHexToRGB("2c2c2c")
            vctlControl.Font = New System.Drawing.Font("Segoe UI", 17, System.Drawing.FontStyle.Regular)
        End If
        If vctlControl.Name.ToLower.Contains("_h2") = True Then
            vctlControl.ForeColor = ConvertHexToRGB("2c2c2c")
            vctlControl.Font = New System.Drawing.Font("Segoe UI", 13, System.Drawing.FontStyle.Regular)
        End If
        If vctlControl.Name.ToLower.Contains("_body") = True Then
            vctlControl.ForeColor = ConvertHexToRGB("2c2c2c")
            vctlControl.Font = New System.Drawing.Font("Segoe UI", 10.5, System.Drawing.FontStyle.Regular)
        End If
        If vctlControl.Name.ToLower.Contains("_ph1") = True Then
            vctlControl.BackColor = ConvertHexToRGB("80298f")
        End If
        ' Any name containing "btn" goes into this nested chain, and only the first suffix that
        ' matches is applied.
        If vctlControl.Name.ToLower.Contains("btn") = True Then
            ' Order matters here. "_event" also contains "_e", and "_close" also contains "_c", so
            ' these two must be tested before the shorter suffixes.
            If vctlControl.Name.ToLower.Contains("_event") Then
                vctlControl.BackColor = ConvertHexToRGB("448eef")
                vctlControl.ForeColor = ConvertHexToRGB("ffffff")
                vctlControl.Font = New System.Drawing.Font("Segoe UI", 12, System.Drawing.FontStyle.Regular)
                ' DirectCast fails for a control that is not a Button, even if its name holds
                ' "btn". The handler below then raises that error again.
                DirectCast(vctlControl, Button).FlatStyle = FlatStyle.Flat
                vctlControl.Height = 42
            Else
                If vctlControl.Name.ToLower.Contains("_close") Then
                    vctlControl.BackColor = ConvertHexToRGB("f39f00")
                    vctlControl.ForeColor = ConvertHexToRGB("ffffff")
                    vctlControl.Font = New System.Drawing.Font("Segoe UI", 12, System.Drawing.FontStyle.Regular)
                    DirectCast(vctlControl, Button).FlatStyle = FlatStyle.Flat
                    vctlControl.Height = 42
                Else
                    ' "_c" buttons use the same colours as "_event" buttons but are 27 high
                    ' instead of 42. "_e" and "_d" buttons swap to a white back colour with blue
                    ' text.
                    If vctlControl.Name.ToLower.Contains("_c") Then
                        vctlControl.BackColor = ConvertHexToRGB("448eef")
                        vctlControl.ForeColor = ConvertHexToRGB("ffffff")
                        vctlControl.Font = New System.Drawing.Font("Segoe UI", 12, System.Drawing.FontStyle.Regular)
                        DirectCast(vctlControl, Button).FlatStyle = FlatStyle.Flat
                        vctlControl.Height = 27
                    Else
                        If vctlControl.Name.ToLower.Contains("_e") Then
                            vctlControl.BackColor = ConvertHexToRGB("ffffff") 'white
                            vctlControl.ForeColor = ConvertHexToRGB("448eef")
                            vctlControl.Font = New System.Drawing.Font("Segoe UI", 12, System.Drawing.FontStyle.Regular)
                            DirectCast(vctlControl, Button).FlatStyle = FlatStyle.Flat
                            vctlControl.Height = 27
                        Else
                            If vctlControl.Name.ToLower.Contains("_d") Then
                                vctlControl.BackColor = ConvertHexToRGB("ffffff") 'white
                                vctlControl.ForeColor = ConvertHexToRGB("448eef")
                                vctlControl.Font = New System.Drawing.Font("Segoe UI", 12, System.Drawing.FontStyle.Regular)
                                DirectCast(vctlControl, Button).FlatStyle = FlatStyle.Flat
                                vctlControl.Height = 27
                            Else
                                'do nothing
                            End If
                        End If
                    End If
                End If
            End If
        End If

        SetFormDesign = True
        Exit Function

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modGeneric.SetFormDesign"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' Turns a report-category number into its display name. A number not listed gives an empty
    ''' string. The Return comes before ErrorHandler, so a normal call never runs the handler.
    ''' </summary>
    Public Function GetReportCategoryFromEnum(venmReportCategory As Integer) As String

        Dim strReportCategory As String

        strReportCategory = ""

        On Error GoTo ErrorHandler

        Select Case venmReportCategory
            Case 2
                strReportCategory = "Company Reports"
            Case 1
                strReportCategory = "Employee Reports"
            Case 3
                strReportCategory = "Pay Period Reports"
            Case 6
                strReportCategory = "Pro Reports"
            Case 4
                strReportCategory = "RTI Reports"
            Case 5
                strReportCategory = "Auto Enrolment Reports"
            Case 7
                strReportCategory = "Payslip Reports"
        End Select

        Return strReportCategory

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modGeneric.GetReportCategoryFromEnum"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

    ''' <summary>
    ''' Chooses a default pay period for the current company or employee and returns it through
    ''' rlngMostPopularPayPeriod. Returns True when it finishes.
    ''' </summary>
    Public Function GetPopularPayPeriodForCurrentCompany(vstrPayFrequency As String, ByRef rlngMostPopularPayPeriod As Integer) As Boolean

        Dim lngCurrentPayPeriod As Integer
        Dim bolUseSystemDate As Boolean
        Dim bolSystemDateForced As Boolean

        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objLUPayFrequency As clsLUPayFrequency

        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim objCompanyFourWeek As clsCompanyFourWeek
        Dim objCompanyWeek As clsCompanyWeek
        Dim objtvwCompany As New TreeView

        On Error GoTo ErrorHandler

        ' Reads the company tree on the open main form. The selected node's name decides where the
        ' starting period comes from.
        objtvwCompany = CType(Application.OpenForms("frmMain").Controls("fraTreeView").Controls("tvwCompany"), TreeView)

        ' If no node is selected, or the node name is shorter than three characters, an error is
        ' thrown, which the handler raises again.
        Select Case objtvwCompany.SelectedNode.Name.Substring(0, 3) = "Emp"

            Case True
                lngCurrentPayPeriod = gobjGlobalData.CurrentEmployee.LastPayWM

                ' An employee with LastPayWM of 0 starts at period 1. The clamping below may move
                ' this further, for example to 2 for 2-weekly.
                If lngCurrentPayPeriod = 0 Then
                    lngCurrentPayPeriod = 1
                End If

            Case Else
                ' For any node that is not an employee, the starting period comes from
                ' GetMostPopularPayPeriodForPayFreq, which is given lngCurrentPayPeriod.
                GetMostPopularPayPeriodForPayFreq(vstrPayFrequency, lngCurrentPayPeriod, qgPayActionEnum.qgPayActionNone, 0)

        End Select

        ' Keeps the user's setting so it can be put back after it is forced below, either normally
        ' or in the error handler.
        bolUseSystemDate = gobjGlobalData.CurrentConfiguration.UseSystemDate

        ' Only these four report IDs turn a week-based period into a month, as the comment inside
        ' the Weekly case says.
        If (gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 129 Or gObjReportValues.ReportId = 133 Or gObjReportValues.ReportId = 170) Then

            objLUPayFrequencys = New clsLUPayFrequencys

            If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgintACVEIndex, objLUPayFrequencys, False, False) Then

                ' bolSystemDateForced tells the error handler that the global flag is currently
                ' changed. The calls made inside this loop run with UseSystemDate set to True.
                gobjGlobalData.CurrentConfiguration.UseSystemDate = True
                bolSystemDateForced = True

                For Each objLUPayFrequency In objLUPayFrequencys.CollectionObj
                    If objLUPayFrequency.PayFrequency = vstrPayFrequency Then
                        ' Frequency names are compared with exact case here ("Weekly", "2-weekly",
                        ' "4-weekly"). Monthly or other frequencies leave the period unchanged.
                        If objLUPayFrequency.PayFrequency = "Weekly" Or objLUPayFrequency.PayFrequency = "2-weekly" Or objLUPayFrequency.PayFrequency = "4-weekly" Then

                            Select Case objLUPayFrequency.PayFrequency

                                Case "Weekly"
                                    objCompanyWeeks = New clsCompanyWeeks
                                    If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeeks) Then
                                        'If this is month selections, need to get the current month number first. 

                                        For Each objCompanyWeek In objCompanyWeeks.CollectionObj
                                            If objCompanyWeek.WeekNumber = lngCurrentPayPeriod Then
                                                ' The pay date is rebuilt from its year, month and
                                                ' day, which drops any time of day.
                                                ' lngCurrentPayPeriod is passed in as the week
                                                ' number, and the month is expected to come back in
                                                ' it.
                                                Call ReturnMonthFromPayslipDate(New Date(objCompanyWeek.PayDate.Year, objCompanyWeek.PayDate.Month, objCompanyWeek.PayDate.Day), lngCurrentPayPeriod)
                                                Exit For
                                            End If
                                        Next
                                    End If

                                Case "2-weekly"
                                    objCompanyTwoWeeks = New clsCompanyTwoWeeks
                                    If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyTwoWeeks) Then
                                        For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj
                                            If objCompanyTwoWeek.WeekNumber = lngCurrentPayPeriod Then
                                                Call ReturnMonthFromPayslipDate(New Date(objCompanyTwoWeek.PayDate.Year, objCompanyTwoWeek.PayDate.Month, objCompanyTwoWeek.PayDate.Day), lngCurrentPayPeriod)
                                                Exit For
                                            End If
                                        Next
                                    End If

                                Case "4-weekly"
                                    objCompanyFourWeeks = New clsCompanyFourWeeks
                                    If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeeks) Then
                                        For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj
                                            If objCompanyFourWeek.WeekNumber = lngCurrentPayPeriod Then
                                                Call ReturnMonthFromPayslipDate(New Date(objCompanyFourWeek.PayDate.Year, objCompanyFourWeek.PayDate.Month, objCompanyFourWeek.PayDate.Day), lngCurrentPayPeriod)
                                                Exit For
                                            End If
                                        Next
                                    End If

                            End Select

                        End If
                        ' The loop stops at the first entry whose name matches, whether or not it
                        ' was a weekly kind.
                        Exit For
                    End If
                Next

                ' Puts back the user's UseSystemDate value and clears the marker, so a later error
                ' does not restore it a second time.
                gobjGlobalData.CurrentConfiguration.UseSystemDate = bolUseSystemDate
                bolSystemDateForced = False

            End If

        End If

        ' Clamps the period to a usable start. For example, Monthly turns 0 or 13 into 1, and
        ' 2-weekly turns 0 or 1 into 2. Frequencies not listed here pass through unchanged.
        Select Case vstrPayFrequency

            Case "Weekly" 'only 1
                If lngCurrentPayPeriod <= 1 Then
                    lngCurrentPayPeriod = 1
                End If

            Case "Monthly" '1 to 12
                If lngCurrentPayPeriod <= 1 Or lngCurrentPayPeriod > 12 Then
                    lngCurrentPayPeriod = 1
                End If

            Case "2-weekly" 'only every second one
                If lngCurrentPayPeriod <= 1 Then
                    lngCurrentPayPeriod = 2
                End If

            Case "4-weekly" 'only every fourth one
                If lngCurrentPayPeriod <= 1 Then
                    lngCurrentPayPeriod = 4
                End If
        End Select

        ' The result is written only on the success path. If an error occurs, the caller's
        ' variable keeps its old value.
        rlngMostPopularPayPeriod = lngCurrentPayPeriod

        objCompanyWeeks = Nothing
        objCompanyWeek = Nothing
        objCompanyTwoWeeks = Nothing
        objCompanyTwoWeek = Nothing
        objCompanyFourWeeks = Nothing
        objCompanyFourWeek = Nothing

        GetPopularPayPeriodForCurrentCompany = True

        Exit Function

ErrorHandler:
        ' Restores the global flag only if the error happened while it was forced. The source is
        ' renamed only when it equals the assembly name.
        If bolSystemDateForced Then gobjGlobalData.CurrentConfiguration.UseSystemDate = bolUseSystemDate
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modGeneric.SetPayPeriod"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Returns "Month" or "Week" for the unit that the frequency counts in. Matching is
    ''' case-sensitive, so "weekly" or an unknown frequency gives an empty string.
    ''' </summary>
    Public Function ReturnShortPayFreqFromPayFreq(vstrPayFrequency As String) As String

        Dim strShortPayFrequency As String
        strShortPayFrequency = ""

        On Error GoTo ErrorHandler

        Select Case vstrPayFrequency
            Case "Monthly", "Annual", "Half-Yearly", "Quarterly"
                strShortPayFrequency = "Month"
            Case "2-weekly", "4-weekly", "Weekly"
                strShortPayFrequency = "Week"
        End Select

        Return strShortPayFrequency

ErrorHandler:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modGeneric.ReturnShortPayFreqFromPayFreq"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Returns True when the folder already exists or has just been created. It returns False only
    ''' when access is denied. Every other error is raised again.
    ''' </summary>
    Public Function CheckAndCreateFolder(vstrFolderPath As String) As Boolean

        Dim blnAnswer As Boolean

        blnAnswer = False

        On Error GoTo ErrorHandler

        If Directory.Exists(vstrFolderPath) = False Then
            Directory.CreateDirectory(vstrFolderPath)
            blnAnswer = True
        Else
            blnAnswer = True
        End If

        CheckAndCreateFolder = blnAnswer

        Exit Function

ErrorHandler:
        ' The access-denied case is found from the error description text, not the error number.
        ' It shows a warning instead of raising the error.
        If InStr(Err.Description, "Access to the path") > 0 Then
            Call DisplayWarningMessage("Access to path specified has been denied, please check the permissions on the export location.")
            CheckAndCreateFolder = False
            Exit Function
        Else
            If Err.Source = My.Application.Info.AssemblyName Then
                Err.Source = "modGeneric.CheckAndCreateFolder"
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

End Module
