Option Explicit On

Imports VELRERIX
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports NORSAVEL.modDeclarations
Imports BELDAVO


Partial Friend Class frmEmployeeTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every EmployeeSAP row of the old employee onto the new employee. The result is
    ''' overwritten by each insert, so it reports only the last insert, or the select result
    ''' when there are no rows.
    ''' </summary>
    Private Function TransferEmployeeSAPs(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer, ByVal vblnMonthly As Boolean) As Boolean

        Dim colEmployeeSAPs As clsEmployeeSAPs
        Dim objEmployeeSAP As clsEmployeeSAP
        Dim objPaySAPs As New clsPaySAPs

        On Error GoTo ErrLabel

        colEmployeeSAPs = New clsEmployeeSAPs

        With gobjVELRERIX

            'read all the EmployeeSAPs for the selected Employee
            TransferEmployeeSAPs = .TorteTecSelectEntityByFK("EmployeeSAP", "Employee", vlngPKOldEmployee, colEmployeeSAPs)

            For Each objEmployeeSAP In colEmployeeSAPs.CollectionObj

                objEmployeeSAP.FKEmployee = vlngPKNewEmployee

                ' The old employee's PaySAPs are read again on every pass, so every copied row
                ' gets the same LatestWeekNo. If the read returns False, the LatestWeekNo read
                ' from the source row is kept.
                If gobjVELRERIX.TorteTecSelectPaySAPForEmployee(vlngPKOldEmployee, objPaySAPs) Then
                    ' Item(Count) is the last PaySAP returned. If its WeekNo is 12, the copy
                    ' starts at week 13.
                    objEmployeeSAP.LatestWeekNo = objPaySAPs.Item(objPaySAPs.Count).WeekNo + 1
                End If

                ' The source key is not reset here, unlike the pay-level copies below, which
                ' set it to -1 before inserting.
                TransferEmployeeSAPs = gobjVELRERIX.TorteTecInsertEntity("EmployeeSAP", objEmployeeSAP)

            Next

        End With


        Exit Function

' Only errors whose source is "NORSAVEL" are relabelled with this routine's name. Errors from
' anywhere else keep their source and are re-raised to the caller unchanged.
ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.TransferEmployeeSAPs"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Copies every PayHistory row of the old employee onto the new employee. The result
    ''' reflects only the last insert, or the select result when there are no rows.
    ''' </summary>
    Private Function TransferEmployeePayHistory(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer) As Boolean

        Dim colPayHistories As clsPayHistorys
        Dim objPayHistory As clsPayHistory

        On Error GoTo ErrLabel

        colPayHistories = New clsPayHistorys


        With gobjVELRERIX

            'read all the PayHistory for the selected employee
            TransferEmployeePayHistory = .TorteTecSelectEntityByFK("PayHistory", "Employee", vlngPKOldEmployee, colPayHistories)

            For Each objPayHistory In colPayHistories.CollectionObj

                objPayHistory.FKEmployee = vlngPKNewEmployee

                TransferEmployeePayHistory = .TorteTecInsertEntity("PayHistory", objPayHistory)

            Next

        End With
        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.TransferEmployeePayHistory"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Copies every LastYearPay row of the old employee onto the new employee. The result
    ''' reflects only the last insert, or the select result when there are no rows.
    ''' </summary>
    Private Function TransferEmployeeLastYearPay(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer) As Boolean

        Dim colLastYearPays As clsLastYearPays
        Dim objLastYearPay As clsLastYearPay

        On Error GoTo ErrLabel

        colLastYearPays = New clsLastYearPays


        With gobjVELRERIX

            'Read all the LastYearPay for the selected employee
            TransferEmployeeLastYearPay = .TorteTecSelectEntityByFK("LastYearPay", "Employee", vlngPKOldEmployee, colLastYearPays)

            For Each objLastYearPay In colLastYearPays.CollectionObj

                objLastYearPay.FKEmployee = vlngPKNewEmployee

                TransferEmployeeLastYearPay = .TorteTecInsertEntity("LastYearPay", objLastYearPay)

            Next

        End With
        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.TransferEmployeeLastYearPay"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Same pattern as TransferEmployeeSAPs, but for EmployeeSMP rows, with LatestWeekNo taken
    ''' from the old employee's PaySMPs.
    ''' </summary>
    Private Function TransferEmployeeSMPs(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer, ByVal vblnMonthly As Boolean) As Boolean

        Dim colEmployeeSMPs As clsEmployeeSMPs
        Dim objEmployeeSMP As clsEmployeeSMP
        Dim objPaySMPs As New clsPaySMPs

        On Error GoTo ErrLabel

        colEmployeeSMPs = New clsEmployeeSMPs

        With gobjVELRERIX

            'read all the EmployeeSMPs for the selected Employee
            TransferEmployeeSMPs = .TorteTecSelectEntityByFK("EmployeeSMP", "Employee", vlngPKOldEmployee, colEmployeeSMPs)

            For Each objEmployeeSMP In colEmployeeSMPs.CollectionObj

                objEmployeeSMP.FKEmployee = vlngPKNewEmployee

                ' Reread on every pass, so all copies get the same LatestWeekNo. If the read
                ' returns False, the source value is kept.
                If gobjVELRERIX.TorteTecSelectPaySMPForEmployee(vlngPKOldEmployee, objPaySMPs) Then
                    ' If the last PaySMP returned has WeekNo 20, the copy starts at week 21.
                    objEmployeeSMP.LatestWeekNo = objPaySMPs.Item(objPaySMPs.Count).WeekNo + 1
                End If

                TransferEmployeeSMPs = gobjVELRERIX.TorteTecInsertEntity("EmployeeSMP", objEmployeeSMP)

            Next

        End With
        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.TransferEmployeeSMPs"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function
    ''' <summary>
    ''' Copies EmployeeSPP rows to the new employee. No week number is recalculated here, unlike
    ''' the SAP and SMP transfers.
    ''' </summary>
    Private Function TransferEmployeeSPPs(ByVal vlngPKOldEmployee As Integer, ByVal vlngPKNewEmployee As Integer, ByVal vblnMonthly As Boolean) As Boolean

        Dim colEmployeeSPPs As clsEmployeeSPPs
        Dim objEmployeeSPP As clsEmployeeSPP

        On Error GoTo ErrLabel

        colEmployeeSPPs = New clsEmployeeSPPs

        With gobjVELRERIX

            'read all the EmployeeSPPs for the selected Employee
            TransferEmployeeSPPs = .TorteTecSelectEntityByFK("EmployeeSPP", "Employee", vlngPKOldEmployee, colEmployeeSPPs)

            For Each objEmployeeSPP In colEmployeeSPPs.CollectionObj

                objEmployeeSPP.FKEmployee = vlngPKNewEmployee

                TransferEmployeeSPPs = .TorteTecInsertEntity("EmployeeSPP", objEmployeeSPP)

            Next

        End With

        Exit Function

ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.TransferEmployeeSPPs"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' The Process functions all follow one pattern. They read every detail row of the source
    ''' Pay, point it at the target Pay, set its key to -1 and insert it.
    ''' </summary>
    Public Function ProcessPayHoliday(ByVal vlngPKPaySource As Integer, ByVal vlngPKPayTarget As Integer) As Boolean

        'this function will copy from the source Pay and give it a new fkPay (The target Pay) 

        Dim colPayHolidays As clsPayHolidays
        Dim objPayHoliday As clsPayHoliday

        On Error GoTo ErrLabel

        'copy PayHoliday with new FKPay
        colPayHolidays = New clsPayHolidays

        With gobjVELRERIX

            'read all the PayHolidays for the selected pay
            ProcessPayHoliday = .TorteTecSelectEntityByFK("PayHoliday", "Pay", vlngPKPaySource, colPayHolidays)

            For Each objPayHoliday In colPayHolidays.CollectionObj

                With objPayHoliday
                    .FKPay = vlngPKPayTarget
                    ' The key is set to -1 before the insert, so the copy is not written with
                    ' the source row's key.
                    .PKPayHoliday = -1
                    ProcessPayHoliday = gobjVELRERIX.TorteTecInsertEntity("PayHoliday", objPayHoliday)
                End With

            Next

        End With
        Exit Function

ErrLabel:
        ' The source is compared with the application title without regard to case, unlike the
        ' Transfer routines, which compare with "NORSAVEL".
        If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
            Err.Source = "frmCompany.ProcessPayHoliday"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Copies each PaySAP of the source Pay onto the target Pay. The result reflects only the
    ''' last insert.
    ''' </summary>
    Public Function ProcessPaySAP(ByVal vlngPKPaySource As Integer, ByVal vlngPKPayTarget As Integer) As Boolean

        'this function cpoies a PaySAP record from the source to the target Pay and gives it a new fkPay (The target Pay) 

        Dim colPaySAPs As clsPaySAPs
        Dim objPaySAP As clsPaySAP

        On Error GoTo ErrLabel

        'copy PaySAP with new FKPay
        colPaySAPs = New clsPaySAPs

        With gobjVELRERIX

            'read all the PaySAPs for the selected Pay
            ProcessPaySAP = .TorteTecSelectEntityByFK("PaySAP", "Pay", vlngPKPaySource, colPaySAPs)

            For Each objPaySAP In colPaySAPs.CollectionObj

                With objPaySAP
                    .FKPay = vlngPKPayTarget
                    .PKPaySAP = -1
                    ProcessPaySAP = gobjVELRERIX.TorteTecInsertEntity("PaySAP", objPaySAP)
                End With

            Next

        End With
        Exit Function

ErrLabel:
        If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
            Err.Source = "frmCompany.ProcessPaySAP"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Copies each PaySMP of the source Pay onto the target Pay. The result reflects only the
    ''' last insert.
    ''' </summary>
    Public Function ProcessPaySMP(ByVal vlngPKPaySource As Integer, ByVal vlngPKPayTarget As Integer) As Boolean

        'this function cpoies a PaySMP record from the source to the target Pay and gives it a new fkPay (The target Pay) 

        Dim colPaySMPs As clsPaySMPs
        Dim objPaySMP As clsPaySMP

        On Error GoTo ErrLabel

        'copy PaySMP with new FKPay
        colPaySMPs = New clsPaySMPs

        With gobjVELRERIX

            'read all the PaySMPs for the selected pay
            ProcessPaySMP = .TorteTecSelectEntityByFK("PaySMP", "Pay", vlngPKPaySource, colPaySMPs)

            For Each objPaySMP In colPaySMPs.CollectionObj

                With objPaySMP
                    .FKPay = vlngPKPayTarget
                    .PKPaySMP = -1
                    ProcessPaySMP = gobjVELRERIX.TorteTecInsertEntity("PaySMP", objPaySMP)
                End With

            Next

        End With
        Exit Function

ErrLabel:
        If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
            Err.Source = "frmCompany.ProcessPaySMP"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Copies each PaySPP of the source Pay onto the target Pay. The result reflects only the
    ''' last insert.
    ''' </summary>
    Public Function ProcessPaySPP(ByVal vlngPKPaySource As Integer, ByVal vlngPKPayTarget As Integer) As Boolean

        'this function cpoies a PaySPP record from the source to the target Pay and gives it a new fkPay (The target Pay) 

        Dim colPaySPPs As clsPaySPPs
        Dim objPaySPP As clsPaySPP

        On Error GoTo ErrLabel

        'copy PaySPP with new FKPay
        colPaySPPs = New clsPaySPPs

        With gobjVELRERIX

            'read all the PaySPPs for the selected Pay
            ProcessPaySPP = .TorteTecSelectEntityByFK("PaySPP", "Pay", vlngPKPaySource, colPaySPPs)

            For Each objPaySPP In colPaySPPs.CollectionObj

                With objPaySPP
                    .FKPay = vlngPKPayTarget
                    .PKPaySPP = -1
                    ProcessPaySPP = gobjVELRERIX.TorteTecInsertEntity("PaySPP", objPaySPP)
                End With

            Next

        End With
        Exit Function

ErrLabel:
        If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
            Err.Source = "frmCompany.ProcessPaySPP"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Copies each PaySharedPL of the source Pay onto the target Pay. The result reflects only
    ''' the last insert.
    ''' </summary>
    Public Function ProcessPaySharedPL(ByVal vlngPKPaySource As Integer, ByVal vlngPKPayTarget As Integer) As Boolean

        'this function cpoies a PaySharedPL record from the source to the target Pay and gives it a new fkPay (The target Pay) 

        Dim colPaySharedPLs As clsPaySharedPLs
        Dim objPaySharedPL As clsPaySharedPL

        On Error GoTo ErrLabel

        'copy PaySharedPL with new FKPay
        colPaySharedPLs = New clsPaySharedPLs

        With gobjVELRERIX

            'read all the PaySharedPLs for the selected Pay
            ProcessPaySharedPL = .TorteTecSelectEntityByFK("PaySharedPL", "Pay", vlngPKPaySource, colPaySharedPLs)

            For Each objPaySharedPL In colPaySharedPLs.CollectionObj

                With objPaySharedPL
                    .FKPay = vlngPKPayTarget
                    .PKPaySharedPL = -1
                    ProcessPaySharedPL = gobjVELRERIX.TorteTecInsertEntity("PaySharedPL", objPaySharedPL)
                End With

            Next

        End With
        Exit Function

ErrLabel:
        If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
            Err.Source = "frmCompany.ProcessPaySharedPL"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Copies each PaySick of the source Pay onto the target Pay. The result reflects only the
    ''' last insert.
    ''' </summary>
    Public Function ProcessPaySick(ByVal vlngPKPaySource As Integer, ByVal vlngPKPayTarget As Integer) As Boolean

        'this function copies a PaySick record from the source to the target Pay and gives it a new fkPay (The target Pay) 

        Dim colPaySicks As clsPaySicks
        Dim objPaySick As clsPaySick

        On Error GoTo ErrLabel

        'copy PaySick with new FKPay
        colPaySicks = New clsPaySicks

        With gobjVELRERIX

            'read all the PaySicksw for the selected Pay
            ProcessPaySick = .TorteTecSelectEntityByFK("PaySick", "Pay", vlngPKPaySource, colPaySicks)

            For Each objPaySick In colPaySicks.CollectionObj

                With objPaySick
                    .FKPay = vlngPKPayTarget
                    .PKPaySick = -1
                    ProcessPaySick = gobjVELRERIX.TorteTecInsertEntity("PaySick", objPaySick)
                End With

            Next

        End With
        Exit Function

ErrLabel:
        If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
            Err.Source = "frmCompany.ProcessPaySick"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Copies each PayAbsence of the source Pay onto the target Pay. The result reflects only
    ''' the last insert.
    ''' </summary>
    Public Function ProcessPayAbsence(ByVal vlngPKPaySource As Integer, ByVal vlngPKPayTarget As Integer) As Boolean

        'this function copies a PayAbsence record from the source to the target Pay and gives it a new fkPay (The target Pay) 

        Dim colPayAbsences As clsPayAbsences
        Dim objPayAbsence As clsPayAbsence

        On Error GoTo ErrLabel

        'copy PayAbsence with new FKPay
        colPayAbsences = New clsPayAbsences

        With gobjVELRERIX

            'read all the PayAbsence for the selected Pay
            ProcessPayAbsence = .TorteTecSelectEntityByFK("PayAbsence", "Pay", vlngPKPaySource, colPayAbsences)

            For Each objPayAbsence In colPayAbsences.CollectionObj

                With objPayAbsence
                    .FKPay = vlngPKPayTarget
                    .PKPayAbsence = -1
                    ProcessPayAbsence = gobjVELRERIX.TorteTecInsertEntity("PayAbsence", objPayAbsence)
                End With

            Next

        End With
        Exit Function

ErrLabel:
        If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
            Err.Source = "frmCompany.ProcessPayAbsence"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' After each key press, checks whether the typed text names a known company. If it does
    ''' not, offers to create a new company.
    ''' </summary>
    Private Sub cboCompanys_KeyUp(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles cboCompanys.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier flags sit above the low 16 bits of KeyData. Dividing by &H10000 gives
        ' Shift = 1, Control = 2 and Alt = 4, so Ctrl+Shift gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim lngPKCompany As Integer
        Dim strMessage As String
        Dim lngNewPKCompany As Integer
        Dim lngOldPKCompany As Integer
        Dim objCompany As frmCompany

        On Error GoTo ErrLabel

        ' Key events are ignored until the combo has been filled, so loading the list never
        ' prompts.
        If Populated = False Then Exit Sub

        strMessage = cboCompanys.Text

        ' This holds the list index, not a company key. It is used to restore the selection if
        ' the user declines.
        lngPKCompany = cboCompanys.SelectedIndex

        ' Arrow, Delete and Backspace only edit the typed text, so they never trigger the
        ' new-company prompt.
        If KeyCode <> System.Windows.Forms.Keys.Left Then
            If KeyCode <> System.Windows.Forms.Keys.Right Then
                If KeyCode <> System.Windows.Forms.Keys.Delete Then
                    If KeyCode <> System.Windows.Forms.Keys.Back Then
                        ' The typed text is checked against mrstCompanys, so that recordset
                        ' must list the same companies as the combo.
                        If Not SetComboCompanyNew(cboCompanys, strMessage, mrstCompanys) = True Then
                            'If the current data is not a company then give option to create a new company

                            strMessage = "Do you want to add a new Company?"

                            If MsgBox(strMessage, MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


                                ' The company dialog can change CurrentCompany, so the key
                                ' from before the dialog is kept here.
                                lngOldPKCompany = gobjGlobalData.CurrentCompany.PKCompany

                                objCompany = New frmCompany
                                Call objCompany.ShowDialog()
                                objCompany = Nothing

                                lngNewPKCompany = gobjGlobalData.CurrentCompany.PKCompany

                                ' PopulateCompanyCombo runs while CurrentCompany again holds
                                ' the earlier key. The key set by the dialog is put back
                                ' straight afterwards.
                                gobjGlobalData.CurrentCompany.PKCompany = lngOldPKCompany
                                Call PopulateCompanyCombo(cboCompanys)
                                gobjGlobalData.CurrentCompany.PKCompany = lngNewPKCompany

                                ' The recordset is rebuilt so later checks also recognise the
                                ' company just added.
                                mrstCompanys = New ADODB.Recordset
                                Call ReturnCompaniesUserCanViewFaster(mrstCompanys)

                                ' The text is cleared so the user picks the company again from
                                ' the refreshed list.
                                cboCompanys.Text = ""

                            Else
                                'Revert to original company
                                cboCompanys.Text = gobjGlobalData.CurrentCompany.CompanyName
                                ' The index saved before the prompt is restored along with the
                                ' current company's name.
                                cboCompanys.SelectedIndex = lngPKCompany
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Exit Sub

' This is an event handler, so the error is shown to the user instead of being re-raised.
ErrLabel:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "frmCompany.cboCompanys_KeyUp"
        End If
        Call DisplayErrorMessage(Err)

    End Sub

End Class
