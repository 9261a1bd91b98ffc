' Each Sub prepares one report object before it is shown, copying values from the shared globals
' gobjGlobalData (configuration, current company, current user) and gObjReportValues into the
' report's named formula fields. Two of them also turn section or object suppression on or off.
' Flag values are assigned straight to Text, so each formula receives whatever string form Visual
' Basic gives the value. Text values are wrapped in single quotes so the report formula reads them
' as string literals. The globals must be filled in before any of these subs is called, and
' BacsList2Init also needs frmMain to be open with a node selected in its company tree.
Imports VELRERIX.modGeneric
Imports VELRERIX

Partial Module ModInitReport

    ''' <summary>
    ''' This payslip sets only the company display flags, the client code flag, the global flag and
    ''' the message. It does not set the pay method, pension, holiday or QPayMode fields that the
    ''' pressure-seal layouts receive.
    ''' </summary>
    Sub SagesecurityInit(ByVal robjReport As rptsagesecuritypayslip)

        ' Any failing assignment jumps to CatchAllError, and every field after that point keeps
        ' the value it was given in the report design.
        On Error GoTo CatchAllError

        'Formula fields

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        ' The global flag comes from the per-run report values, while the display flags below come
        ' from the current company. Both must be filled in before this runs.
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        ' The single quotes make the message a string literal in the report formula. Any single
        ' quote in the message text is doubled so the literal stays whole.
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1

        ' Return keeps the normal path from falling through into CatchAllError, which would
        ' otherwise report an error that never happened.
        Return

CatchAllError:
        With Err
            ' After the error is reported the Sub ends normally, so the caller gets no sign that
            ' the report was only partly set up.
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' This covers all the company display flags, plus QPayMode, the address suppression flag and
    ''' the three grouping levels used by this pressure-seal layout.
    ''' </summary>
    Sub ophz1aInit(ByVal robjReport As rptpressuresealpayslipophz1a)

        On Error GoTo CatchAllError

        'Formula fields
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits

        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        ' A message of It's paid becomes 'It''s paid', and an empty message becomes '', which is
        ' still a valid empty literal.
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        ' QPayMode is read from the current user rather than the company, so the same company can
        ' print differently for different users.
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode

        robjReport.DataDefinition.FormulaFields("SuppressAddressOPHZ").Text = gobjGlobalData.CurrentCompany.SuppressAddressOPHZ
        ' Each grouping level is passed as a quoted literal; for example, a level value of Dept
        ' becomes 'Dept'. Unlike the payslip message, inner quotes are not doubled here.
        robjReport.DataDefinition.FormulaFields("strGroup1").Text = "'" & gObjReportValues.GroupByLvl1 & "'"
        robjReport.DataDefinition.FormulaFields("strGroup2").Text = "'" & gObjReportValues.GroupByLvl2 & "'"
        robjReport.DataDefinition.FormulaFields("strGroup3").Text = "'" & gObjReportValues.GroupByLvl3 & "'"


        Return

CatchAllError:
        With Err
            DisplayErrorMessage(Err)
        End With

    End Sub


    ''' <summary>
    ''' This sets the same fields, in the same order, as ophz1aInit, for a different report class.
    ''' Any field added to one layout has to be added to the other by hand.
    ''' </summary>
    Sub ophz1Init(ByVal robjReport As rptpressuresealpayslipophz1)

        On Error GoTo CatchAllError

        'Formula fields
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits

        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode

        robjReport.DataDefinition.FormulaFields("SuppressAddressOPHZ").Text = gobjGlobalData.CurrentCompany.SuppressAddressOPHZ
        robjReport.DataDefinition.FormulaFields("strGroup1").Text = "'" & gObjReportValues.GroupByLvl1 & "'"
        robjReport.DataDefinition.FormulaFields("strGroup2").Text = "'" & gObjReportValues.GroupByLvl2 & "'"
        robjReport.DataDefinition.FormulaFields("strGroup3").Text = "'" & gObjReportValues.GroupByLvl3 & "'"

        Return

CatchAllError:
        With Err
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' This sets the same fields as ophz1Init except the address suppression flag and the three
    ''' group levels, which this layout does not receive.
    ''' </summary>
    Sub PressureSealPayslipInit(ByVal robjReport As rptpressuresealpayslip)

        On Error GoTo CatchAllError

        'Formula fields
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits

        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode

        Return

CatchAllError:
        With Err
            DisplayErrorMessage(Err)
        End With

    End Sub


    ''' <summary>
    ''' This sets the same fields as PressureSealPayslipInit except QPayMode, so this layout never
    ''' gets the user's QPayMode setting.
    ''' </summary>
    Sub SecurityPayslipInit(ByVal robjReport As rptsecuritypayslip)

        On Error GoTo CatchAllError

        'Formula fields

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport


        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits

        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1

        Return

CatchAllError:
        With Err
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' The boxless layout receives exactly the same fields as SecurityPayslipInit. If the two
    ''' layouts should stay alike, both subs need to change together.
    ''' </summary>
    Sub BoxlessSecPayslipInit(ByVal robjReport As rptboxlesssecuritypayslip)

        On Error GoTo CatchAllError

        'Formula fields

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport


        robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = gobjGlobalData.CurrentCompany.ShowPayMethod
        robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = gobjGlobalData.CurrentCompany.ShowEmployersPension
        robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = gobjGlobalData.CurrentCompany.ShowHolidayPay
        robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = gobjGlobalData.CurrentCompany.ShowHolidayCredits

        robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = gobjGlobalData.CurrentCompany.ShowERNI
        robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = gobjGlobalData.CurrentCompany.PrintSalutation
        robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = gobjGlobalData.CurrentCompany.SuppressTitles
        robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = gobjGlobalData.CurrentCompany.ForenamesOnPayslip
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = gobjGlobalData.CurrentCompany.WindowedOHPZ1

        Return

CatchAllError:
        With Err
            DisplayErrorMessage(Err)
        End With

    End Sub

    '
    'Batch Report
    '
    Sub BatchInit(ByVal robjReport As rptbatch)

        Dim strValue As String = ""
        Dim strVal As String = CStr(True)

        ' When Summary is True, both the group section (Section5) and the detail section
        ' (Section8) are hidden, leaving only the totals. Any other value shows both. Each branch
        ' sets suppression explicitly, so the outcome depends only on Summary and not on the
        ' report's design state.
        On Error GoTo CatchAllError

        'Section suppression
        If gObjReportValues.Summary = True Then
            'Summary data total - Suppress Section5 (group section) and Section 8 (details)
            robjReport.Section5.SectionFormat.EnableSuppress = True
        Else
            robjReport.Section5.SectionFormat.EnableSuppress = False
        End If

        If gObjReportValues.Summary = True Then
            'Summary data total - Suppress Section5 (group section) and Section 8 (details)
            robjReport.Section8.SectionFormat.EnableSuppress = True
        Else
            robjReport.Section8.SectionFormat.EnableSuppress = False
        End If

        Return

CatchAllError:
        With Err
            DisplayErrorMessage(Err)
        End With

    End Sub


    '
    'BACS List 2
    '
    Sub BacsList2Init(ByVal robjReport As rptbacslist2)

        Dim colOpenForms As FormCollection
        Dim ctrObjForm As Control
        Dim ztvwCompany As TreeView = New TreeView
        Dim strNode As String
        Dim strPayFrequency As String
        Dim blnCompany As Boolean
        Dim strMsgTxt As String = ""
        ' The frequency text starts as the string form of True and is handed to GetPayFrequency
        ' before it is quoted into the report title.
        strPayFrequency = CStr(True)

        On Error GoTo CatchAllError

        'Formula fields
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport

        'Write report path to formula field
        If gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath.Length > 0 Then
            ' A configured path is used as it is, wrapped in quotes. PdfPayslipFilePath must not
            ' be Nothing, because reading Length on Nothing raises an error and the handler then
            ' skips every field below.
            robjReport.DataDefinition.FormulaFields("strAppPath").Text =
                                     "'" & gobjGlobalData.CurrentConfiguration.PdfPayslipFilePath & "'"
        Else
            ' With no configured path, the folder comes from the application directory; for an
            ' application in C:\App the literal becomes 'C:\App\PDF\'.
            robjReport.DataDefinition.FormulaFields("strAppPath").Text =
                                     "'" & My.Application.Info.DirectoryPath & "\PDF\'"
        End If

        'Ensure that the formula field is populated with the Client Code Set value
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet

        'Get pay frequency from frmMain to show in report
        GetPayFrequency(strPayFrequency)
        ' The title receives whatever text GetPayFrequency left in strPayFrequency, quoted as a
        ' literal. If the value contains a single quote, the literal ends early.
        robjReport.DataDefinition.FormulaFields("strPayFrequencyTitle").Text = "'" & strPayFrequency & "'"

        ' The tree is located by control names, from frmMain through fraTreeView to tvwCompany. If
        ' frmMain is closed, a control is renamed, or no node is selected, this fails and the
        ' handler skips the title, company and narrative settings.
        colOpenForms = Application.OpenForms
        ztvwCompany = CType(colOpenForms.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany"), TreeView)
        strNode = ztvwCompany.SelectedNode.Name

        ' The length check protects Substring(0, 5), which needs at least five characters. For
        ' example, a node named Level2 shows fldTitle and hides fldCompany, while Co12 (four
        ' characters) or Comp01 shows fldCompany and hides fldTitle.
        If strNode.Length > 4 Then
            If strNode.Substring(0, 5) = "Level" Then
                robjReport.Section1.ReportObjects.Item("fldTitle").ObjectFormat.EnableSuppress = False
                robjReport.Section1.ReportObjects.Item("fldCompany").ObjectFormat.EnableSuppress = True
            Else
                robjReport.Section1.ReportObjects.Item("fldTitle").ObjectFormat.EnableSuppress = True
                robjReport.Section1.ReportObjects.Item("fldCompany").ObjectFormat.EnableSuppress = False
            End If
        Else
            robjReport.Section1.ReportObjects.Item("fldTitle").ObjectFormat.EnableSuppress = True
            robjReport.Section1.ReportObjects.Item("fldCompany").ObjectFormat.EnableSuppress = False
        End If

        ' Only the Lloyds BACS format prints a beneficiary narrative. Every other format gets the
        ' empty literal '', so the formula still holds a valid string.
        If gobjGlobalData.BACSFormat = modEnums.qgBACSFormatEnum.qgLloyds Then
            robjReport.DataDefinition.FormulaFields("strBeneficiaryNarrative").Text =
                                     "'" & gobjGlobalData.CurrentCompany.BeneficiaryNarrative & "'"
        Else
            robjReport.DataDefinition.FormulaFields("strBeneficiaryNarrative").Text = "''"
        End If


        ' Return keeps the normal path out of CatchAllError. Once it is reached, all the formula
        ' fields and both Section1 objects have been set.
        Return

CatchAllError:
        With Err
            DisplayErrorMessage(Err)
        End With

    End Sub


End Module
