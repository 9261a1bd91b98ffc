' Sets the text and background colour of lblRecordsRemaining on the main form from the user's QPay
' mode, the demo state, the registration PIN and the licence and demo dates held in
' gobjGlobalData. In QPay mode it first refreshes the employee count and may create default
' registration details and a demo end date, then shows a blank status, a trial countdown or the
' employee records left under MaxEmployees. Outside QPay mode it shows only a trial countdown or a
' blank status. Later checks run in a fixed order and overwrite earlier text: licence expiry
' notices first, then trial-ended messages. Any runtime error is raised again to the caller.
Imports VELRERIX

Partial Friend Class frmMain
    Inherits Form

#Region " Global Data "

#Region " Constants "
#End Region

#End Region

#Region " Methods "

#Region " PopulateRecordsRemaining "
    ''' <summary>
    ''' Returns True when every step finishes; on a runtime error it never returns False but raises
    ''' the error again from the handler.
    ''' </summary>
    Public Function PopulateRecordsRemaining() As Boolean

        Const THIS_PROC As String = "PopulateRecordsRemaining"

        ' Stays 0 unless existing registration details are read, so a registration created below
        ' never matches the PIN list.
        Dim intRegistrationPIN As Integer
        Dim objEmployees As clsEmployees

        ' Today is read once so every day difference in the method uses the same date, even if the
        ' call runs past midnight.
        Dim dteToday As Date : dteToday = Today

        On Error GoTo ErrHandler

        ' QPay mode is the only path that refreshes the employee count and can create registration
        ' details before the label is chosen.
        If gobjGlobalData.CurrentUser.QPayMode = True Then
            objEmployees = New clsEmployees
            ' The stored count is read later by the records-remaining arithmetic and its colour
            ' bands, so it must be refreshed before them.
            gobjGlobalData.EmployeeCount = gobjVELRERIX.TorteTecSelectEmployeeWorkers()
            If gobjGlobalData.RegistrationDetails Is Nothing Then
                If gobjGlobalData.RegistrationDetails Is Nothing Then
                    ' With no registration loaded, a registration with PIN group 3 set to 9995
                    ' becomes the global one, so the later licence and trial checks have a
                    ' registration to read.
                    Dim objReg As New clsRegistration
                    objReg.RegistrationPINGroup3 = 9995
                    gobjGlobalData.RegistrationDetails = objReg
                    ' A demo end date of 1/1/1800 is handled as "not set": it is replaced here and
                    ' ignored by the trial-ended checks at the end.
                    If CType(gobjGlobalData.CurrentConfiguration, VELRERIX.clsConfiguration).DemoEndDate = #1/1/1800# Then
                        Select Case gobjGlobalData.CurrentVariant.VariantType
                            Case modEnums.qgAppVariantEnum.qgAppVariantDDPay, GalneRen.Payroll.Enums.VariantType.Galralia, _
                                  GalneRen.Payroll.Enums.VariantType.TALMEVIK, GalneRen.Payroll.Enums.VariantType.Pastel
                                ' For the listed variants the trial ends 45 days from today; with
                                ' today on 10/03 the stored end date becomes 24/04, written as a
                                ' dd/MM/yyyy string.
                                gobjGlobalData.CurrentConfiguration.DemoEndDate = _
                                FormatString(CStr(DateAdd(DateInterval.Day, 45, dteToday)), "dd/MM/yyyy")
                        End Select

                        ' The configuration is saved whenever the date was unset, whether or not a
                        ' listed variant changed it.
                        Call gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
                    End If
                End If
            Else
                ' A PIN group 3 that begins with 7 is compared as if it began with 8 and kept its
                ' last three digits, so 7599 is read as 8599.
                If LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 7 Then
                    intRegistrationPIN = CInt(8 & RightString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3))
                Else
                    intRegistrationPIN = CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)
                End If
            End If

            ' A PIN in this list clears the label and shows the &HC000 colour, and no trial or
            ' record count is shown.
            If intRegistrationPIN = 8599 Or intRegistrationPIN = 8699 Or intRegistrationPIN = 8999 Or _
                intRegistrationPIN = 8694 Or intRegistrationPIN = 8696 Or intRegistrationPIN = 8699 Or _
                intRegistrationPIN = 8999 Or intRegistrationPIN = 8599 Then
                Me.lblRecordsRemaining.Text = ""
                Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
            ElseIf gobjGlobalData.DemoMode = True Then
                ' The day difference is (demo end date minus today) as Julian day numbers; a
                ' negative difference, or an end date of 1/1/1901, means the trial is over.
                If CDate2Julian(CType(gobjGlobalData.CurrentConfiguration, VELRERIX.clsConfiguration).DemoEndDate) - CDate2Julian(dteToday) < 0 Or _
                    gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901# Then
                    Me.lblRecordsRemaining.Text = "Free trial period over."
                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                ElseIf CDate2Julian(CType(gobjGlobalData.CurrentConfiguration, VELRERIX.clsConfiguration).DemoEndDate) - CDate2Julian(dteToday) < 1 Then
                    Me.lblRecordsRemaining.Text = "Last day of your free trial"
                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                ElseIf CDate2Julian(CType(gobjGlobalData.CurrentConfiguration, VELRERIX.clsConfiguration).DemoEndDate) - CDate2Julian(dteToday) < 6 Then
                    Me.lblRecordsRemaining.Text = ( _
                        CDate2Julian(CType(gobjGlobalData.CurrentConfiguration, _
                        VELRERIX.clsConfiguration).DemoEndDate) - CDate2Julian(dteToday)) & _
                        " days of your free trial remaining"
                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                    ' With exactly one day left this turns "1 days" into "1 day"; no other count
                    ' below 6 contains that text.
                    Me.lblRecordsRemaining.Text = _
                        Me.lblRecordsRemaining.Text.Replace("1 days", "1 day")
                ElseIf CDate2Julian(CType(gobjGlobalData.CurrentConfiguration, VELRERIX.clsConfiguration).DemoEndDate) > CDate2Julian(dteToday) Then
                    Me.lblRecordsRemaining.Text = CDate2Julian(CType(gobjGlobalData.CurrentConfiguration, VELRERIX.clsConfiguration).DemoEndDate) - CDate2Julian(dteToday) & " days of your free trial remaining"
                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                End If
            Else

                Dim intRecsLeft As Integer

                ' A negative result means more employees exist than the limit allows; for example
                ' MaxEmployees 5 with 7 employees gives -2.
                intRecsLeft = gobjGlobalData.MaxEmployees - gobjGlobalData.EmployeeCount

                ' With -2 the label reads "-2 Records Remaining" in the &HFF colour; a single
                ' record left uses the singular wording.
                Select Case intRecsLeft
                    Case Is < 0
                        Me.lblRecordsRemaining.Text = _
                            intRecsLeft & " Records Remaining"
                        Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                    Case 1
                        Me.lblRecordsRemaining.Text = _
                            intRecsLeft & " Record Remaining"
                    Case Else
                        Me.lblRecordsRemaining.Text = _
                            intRecsLeft & " Records Remaining"
                End Select

                ' For limits that are not negative, the colour depends on how close the employee
                ' count is to MaxEmployees: &HC000 while well below the limit, &H80FF near it and
                ' &HFF at it.
                If Not (intRecsLeft < 0) Then
                    ' Only the listed limits set a colour; any other MaxEmployees value keeps the
                    ' label's current background.
                    Select Case gobjGlobalData.MaxEmployees
                        Case 5
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0, 1, 2, 3
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 4
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case 5
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        ' Here the band edges are 8 and 10 employees, so the limit is matched
                        ' against a named value rather than a literal.
                        Case mint_RTI_OFF
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0, 1, 2, 3, 4, 5, 6, 7
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 8, 9
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case 10
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 50
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 45
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 46 To 49
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 50
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 100
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 90
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 91 To 99
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 100
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 250
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 240
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 241 To 249
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 250
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 500
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 480
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 481 To 499
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 500
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 1000
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 850
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 851 To 999
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 1000
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 2500
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 2100
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 2101 To 2499
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 2500
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 5000
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 4250
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 4251 To 4999
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 5000
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 10000
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 8500
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 8501 To 9999
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 10000
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 15000
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 14500
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 14500 To 14999
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 15000
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                        Case 20000
                            Select Case gobjGlobalData.EmployeeCount
                                Case 0 To 19500
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
                                Case 19500 To 19999
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                                Case Is = 20000
                                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                            End Select
                    End Select
                End If
            End If
        Else
            ' Outside QPay mode the trial rules are the same as above, using the same day
            ' difference and thresholds.
            If gobjGlobalData.DemoMode = True Then
                If CDate2Julian( _
                    CType(gobjGlobalData.CurrentConfiguration, _
                    VELRERIX.clsConfiguration).DemoEndDate) - _
                    CDate2Julian(dteToday) < 0 Or _
                    gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1901# Then
                    Me.lblRecordsRemaining.Text = "Free trial period over."
                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                ElseIf CDate2Julian( _
                    CType(gobjGlobalData.CurrentConfiguration, _
                    VELRERIX.clsConfiguration).DemoEndDate) - _
                    CDate2Julian(dteToday) < 1 Then
                    ' Only the text changes here, so the label keeps whatever background it
                    ' already had.
                    Me.lblRecordsRemaining.Text = "Last day of your free trial"
                ElseIf CDate2Julian(CType( _
                    gobjGlobalData.CurrentConfiguration, _
                    VELRERIX.clsConfiguration).DemoEndDate) - _
                    CDate2Julian(dteToday) < 6 Then
                    Me.lblRecordsRemaining.Text = _
                        (CDate2Julian(CType( _
                        gobjGlobalData.CurrentConfiguration, _
                        VELRERIX.clsConfiguration).DemoEndDate) - _
                        CDate2Julian(dteToday) & _
                        " days of your free trial remaining")
                    Me.lblRecordsRemaining.BackColor = _
                        ColorTranslator.FromOle(&H80FF)

                    Me.lblRecordsRemaining.Text = _
                        Me.lblRecordsRemaining.Text.Replace("1 days", "1 day")

                ElseIf CDate2Julian(CType( _
                    gobjGlobalData.CurrentConfiguration, _
                    VELRERIX.clsConfiguration).DemoEndDate) > _
                    CDate2Julian(dteToday) Then
                    Me.lblRecordsRemaining.Text = CDate2Julian(CType(gobjGlobalData.CurrentConfiguration, VELRERIX.clsConfiguration).DemoEndDate) - CDate2Julian(dteToday) & " days of your free trial remaining"
                    Me.lblRecordsRemaining.BackColor = _
                               ColorTranslator.FromOle(&HC000)
                End If
            Else
                ' Neither QPay nor demo: the label is cleared, and the licence checks below may
                ' still fill it.
                Me.lblRecordsRemaining.Text = ""
                Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HC000)
            End If
        End If

        ' The licence checks run after the branches above and overwrite their text and colour when
        ' they apply.
        If gobjGlobalData.DemoMode = False Then
            ' RegistrationDetails is read without a Nothing check, so it must already be set; in
            ' QPay mode the branch above guarantees it.
            If Not LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1) = 8 Then
                ' Any date within the expiry month and year gives the notice, even on a day after
                ' the expiry date.
                If Month(dteToday) = Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And _
                    Year(dteToday) = Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                    Me.lblRecordsRemaining.Text = "Licence Expires on " & FormatString(CStr(gobjGlobalData.RegistrationDetails.LicenseExpiryDate), "dd/MM/yyyy")
                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&H80FF)
                End If
                ' This runs after the month check, so on or after the expiry date the "Expired"
                ' text replaces the "Expires" notice.
                If CDate2Julian(dteToday) >= CDate2Julian(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                    Me.lblRecordsRemaining.Text = "Licence Expired on " & FormatString(CStr(gobjGlobalData.RegistrationDetails.LicenseExpiryDate), "dd/MM/yyyy") & " – Click Here for Details"
                    Me.lblRecordsRemaining.BackColor = ColorTranslator.FromOle(&HFF)
                End If
            End If
        End If


        ' These last checks run after all others and only change the text, so the background
        ' chosen earlier stays.
        If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 8005 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7005 _
            Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7007 Then
            ' PIN groups 1 and 2 are joined as text and only their first six characters are
            ' compared.
            If LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup1.ToString() & gobjGlobalData.RegistrationDetails.RegistrationPINGroup2.ToString(), 6) = "100000" Then

                Dim lngDaysLeft As Long
                ' The OLE Automation date difference is in days; CLng rounds it to a whole number,
                ' so an end date yesterday gives -1 and today gives 0.
                lngDaysLeft = CLng((gobjGlobalData.CurrentConfiguration.DemoEndDate.ToOADate() - dteToday.ToOADate()))
                ' Zero or fewer days counts as ended, unless the end date is still the unset value
                ' 1/1/1800.
                If lngDaysLeft <= 0 And Not gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1800# Then
                    Me.lblRecordsRemaining.Text = "Your trial period has now ended."
                End If
            End If
        ElseIf gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = True Then
            ' The same day count and ended rule as above apply to the lite demo, whatever the PIN
            ' groups hold.
            Dim lngDaysLeft As Long
            lngDaysLeft = CLng((gobjGlobalData.CurrentConfiguration.DemoEndDate.ToOADate() - dteToday.ToOADate()))
            If lngDaysLeft <= 0 And Not gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1800# Then
                Me.lblRecordsRemaining.Text = "Your trial period has now ended."
            End If
        End If

        ' Returning here keeps normal runs out of the error handler below.
        Return True

ErrHandler:

        With Err()
            ' Errors raised with the source "NORSAVEL" are renamed to this form and procedure so
            ' the failure can be traced. Other sources are kept, and the error is raised again for
            ' the caller.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain." & THIS_PROC
            End If
            ' Raising the error again passes it, with its possibly renamed source, to the caller.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

#End Region

End Class
