' Writes audit-trail entries for a company's divisions, departments, locations and general ledger
' entries, and for an employee's bank account and department costing. Each function chooses a
' description from an action string ("INSERT", "UPDATE" or "DELETE") and passes it to
' InsertAuditRecord along with any old and new text and the current user's name from
' gobjGlobalData. The bank account and costing writers first read stored rows through
' gobjVELRERIX, compare them with the incoming object and record only the fields that differ.
' Every function shares one error pattern: it returns True on success, and on any runtime error it
' re-raises the error instead of returning False.
Option Strict Off
Option Explicit On
Imports System.Configuration.ConfigurationManager
Imports System.Data.OleDb
Imports VELRERIX

Partial Module modMain

#Region "Audit functionality"

    ''' <summary>
    ''' Writes one record when a division is added or deleted. Any other action string writes
    ''' nothing and still returns True. It passes -1 where the bank account and costing writers pass
    ''' an employee key. The last argument is True for INSERT and False for DELETE.
    ''' </summary>
    Public Function WriteAuditDivision(ByVal vobjCompany As clsCompany, ByVal vobjDivision As clsDivision, ByVal strAuditAction As String) As Boolean

        On Error GoTo TrapError

        Select Case strAuditAction
            Case "INSERT"
                Call InsertAuditRecord(vobjCompany.PKCompany, -1, "*** " & vobjCompany.CompanyName & " - Division:" & vobjDivision.DivisionName & " - Added ***", "", "", gobjGlobalData.CurrentUser.UserName, True)
            Case "DELETE"
                Call InsertAuditRecord(vobjCompany.PKCompany, -1, "*** " & vobjCompany.CompanyName & " - Division:" & vobjDivision.DivisionName & " - Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select


        ' Returning here keeps a successful run from falling through into the TrapError re-raise
        ' below.
        Return True

' Reached only through On Error, so a failure in InsertAuditRecord or a property read reaches the
' caller as a raised error, never as False.
TrapError:
        With Err
            ' Only a bare "NORSAVEL" source is renamed, so a more specific source set by a deeper
            ' call is kept.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.WriteAuditDivision"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' vlngPKEmployee is a String, but with Option Strict Off it is converted to a number for the
    ''' "&gt; 0" test in UPDATE and passed on to InsertAuditRecord.
    ''' </summary>
    Public Function WriteAuditBankAccount(ByVal vobjCompany As clsCompany, ByVal vobjBankAccount As clsBankAccount, ByVal strAuditAction As String, ByVal vlngPKEmployee As String) As Boolean

        Dim mAuditText As String = ""
        Dim mAuditNewText As String = ""
        Dim mAuditOldText As String = ""

        On Error GoTo TrapError

        Dim mcolLUBanks As New clsLUBanks
        Dim mblnOK As Boolean

        With gobjVELRERIX
            ' The incoming account's bank row is loaded before the Select because INSERT, UPDATE
            ' and DELETE all put its sort code into their text.
            mblnOK = .TorteTecSelectEntity("LUBank", vobjBankAccount.FKLUBank, mcolLUBanks)
        End With

        Select Case strAuditAction
            Case "INSERT"
                Call InsertAuditRecord(vobjCompany.PKCompany, vlngPKEmployee, "*** Bank Account Added- Acc No. : " & vobjBankAccount.BankAccountNo & " Acc Name : " & vobjBankAccount.BankAccountName & " Sort Code : " & mcolLUBanks.Item(1).BankSortCode & " ***", "", "", gobjGlobalData.CurrentUser.UserName, True)

            Case "UPDATE"

                ' UPDATE writes nothing unless the employee key is positive.
                If vlngPKEmployee > 0 Then
                    'On updates check if key fields changed and if so insert audit record for each
                    Dim objLUBank As New clsLUBanks
                    Dim objBankAccount As New clsBankAccounts

                    With gobjVELRERIX
                        ' The stored values come from the account referenced by
                        ' gobjGlobalData.CurrentEmployee.FKBankAccount, not from vobjBankAccount's
                        ' own key. That account's bank row is then loaded so the sort codes can be
                        ' compared.
                        mblnOK = .TorteTecSelectEntity("BankAccount", gobjGlobalData.CurrentEmployee.FKBankAccount, objBankAccount)
                        mblnOK = .TorteTecSelectEntity("LUBank", objBankAccount.Item(1).FKLUBank, objLUBank)
                    End With

                    If objBankAccount.Item(1).BankAccountName <> vobjBankAccount.BankAccountName Then
                        'Bank Account Name changed
                        mAuditOldText = "Bank Account Name : " & objBankAccount.Item(1).BankAccountName
                        mAuditNewText = "Bank Account Name : " & vobjBankAccount.BankAccountName
                    End If

                    ' Each changed field is appended to both texts with " , " between entries. For
                    ' example, a changed name and number give old text "Bank Account Name : A ,
                    ' Bank Account Number : 1" and the matching new text.
                    If objBankAccount.Item(1).BankAccountNo <> vobjBankAccount.BankAccountNo Then
                        'Bank Account Number changed
                        If Len(mAuditOldText) > 0 Then
                            mAuditOldText = mAuditOldText & " , "
                            mAuditNewText = mAuditNewText & " , "
                        End If
                        mAuditOldText = mAuditOldText & "Bank Account Number : " & objBankAccount.Item(1).BankAccountNo
                        mAuditNewText = mAuditNewText & "Bank Account Number : " & vobjBankAccount.BankAccountNo
                    End If

                    ' Sort codes are compared through the two bank rows rather than by bank key,
                    ' so moving to another bank row that has the same sort code is not recorded.
                    If objLUBank.Item(1).BankSortCode <> mcolLUBanks.Item(1).BankSortCode Then
                        'Bank Sort Code changed
                        If Len(mAuditOldText) > 0 Then
                            mAuditOldText = mAuditOldText & " , "
                            mAuditNewText = mAuditNewText & " , "
                        End If
                        mAuditOldText = mAuditOldText & "Bank Sort Code : " & objLUBank.Item(1).BankSortCode
                        mAuditNewText = mAuditNewText & "Bank Sort Code : " & mcolLUBanks.Item(1).BankSortCode
                    End If

                    ' Every change branch adds a label to the old text, so an empty old text means
                    ' nothing changed and no record is written.
                    If Len(mAuditOldText) > 0 Then
                        mblnOK = InsertAuditRecord(vobjCompany.PKCompany, vlngPKEmployee, "*** Bank Details changed ***", mAuditOldText, mAuditNewText, gobjGlobalData.CurrentUser.UserName, True)
                    End If
                End If

            Case "DELETE"
                Call InsertAuditRecord(vobjCompany.PKCompany, vlngPKEmployee, "*** Bank account" & vobjBankAccount.BankAccountName & " " & vobjBankAccount.BankAccountNo & mcolLUBanks.Item(1).BankSortCode & " - Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select

        Return True

TrapError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.WriteAuditBankAccount"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Follows the same pattern as WriteAuditDivision, using the department name. INSERT passes
    ''' True, DELETE passes False, and any other action writes nothing.
    ''' </summary>
    Public Function WriteAuditDepartment(ByVal vobjCompany As clsCompany, ByVal vobjDepartment As clsDepartment, ByVal strAuditAction As String) As Boolean

        On Error GoTo TrapError

        Select Case strAuditAction
            Case "INSERT"
                Call InsertAuditRecord(vobjCompany.PKCompany, -1, "*** " & vobjCompany.CompanyName & " - Department:" & vobjDepartment.DepartmentName & " - Added ***", "", "", gobjGlobalData.CurrentUser.UserName, True)
            Case "DELETE"
                Call InsertAuditRecord(vobjCompany.PKCompany, -1, "*** " & vobjCompany.CompanyName & " - Department:" & vobjDepartment.DepartmentName & " - Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select


        Return True

TrapError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.WriteAuditDepartment"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Follows the same pattern as WriteAuditDivision, using the location name.
    ''' </summary>
    Public Function WriteAuditLocation(ByVal vobjCompany As clsCompany, ByVal vobjLocation As clsLocation, ByVal strAuditAction As String) As Boolean

        On Error GoTo TrapError

        Select Case strAuditAction
            Case "INSERT"
                Call InsertAuditRecord(vobjCompany.PKCompany, -1, "*** " & vobjCompany.CompanyName & " - Location:" & vobjLocation.LocationName & " - Added ***", "", "", gobjGlobalData.CurrentUser.UserName, True)
            Case "DELETE"
                Call InsertAuditRecord(vobjCompany.PKCompany, -1, "*** " & vobjCompany.CompanyName & " - Location:" & vobjLocation.LocationName & " - Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select


        Return True

TrapError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.WriteAuditLocation"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Follows the same pattern as WriteAuditDivision, using GLDescription as the identifying text.
    ''' </summary>
    Public Function WriteAuditGeneralLedger(ByVal vobjCompany As clsCompany, ByVal vobjGeneralLedger As clsGeneralLedger, ByVal strAuditAction As String) As Boolean

        On Error GoTo TrapError

        Select Case strAuditAction
            Case "INSERT"
                Call InsertAuditRecord(vobjCompany.PKCompany, -1, "*** " & vobjCompany.CompanyName & " - General Ledger:" & vobjGeneralLedger.GLDescription & " - Added ***", "", "", gobjGlobalData.CurrentUser.UserName, True)
            Case "DELETE"
                Call InsertAuditRecord(vobjCompany.PKCompany, -1, "*** " & vobjCompany.CompanyName & " - General Ledger:" & vobjGeneralLedger.GLDescription & " - Deleted ***", "", "", gobjGlobalData.CurrentUser.UserName, False)
        End Select


        Return True

TrapError:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.WriteAuditGeneralLedger"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Handles only INSERT and UPDATE; DELETE and any other action return True without writing. An
    ''' INSERT writes up to three records: the itemised line, then the department and percentage
    ''' records. The later checks always fire for INSERT. Every record here passes False as the last
    ''' argument.
    ''' </summary>
    Public Function WriteAuditDeptCosting(ByVal vobjCompany As clsCompany, ByVal vlngFKEmployee As Integer, ByVal vobjDepartmentCosting As clsDepartmentCosting, ByVal strAuditAction As String, ByVal vlngDepartmentIndex As Integer) As Boolean

        Dim mstrNewText As String
        Dim mstrOldText As String
        Dim mblnOK As Boolean

        On Error GoTo TrapError

        If strAuditAction = "INSERT" Or strAuditAction = "UPDATE" Then
            ' On INSERT this newly constructed object stands in for the old values. On UPDATE it
            ' is replaced by the stored costing found in the loop below.
            Dim objDepartmentCosting As New clsDepartmentCosting
            If strAuditAction = "INSERT" Then
                'Itemise inserted department costing
                Dim objDepartment As New clsDepartments

                With gobjVELRERIX
                    mblnOK = .TorteTecSelectEntity("Department", vobjDepartmentCosting.FKDepartment, objDepartment)
                End With

                Call InsertAuditRecord(vobjCompany.PKCompany, vlngFKEmployee, "*** - New Department Costing: " & objDepartment.Item(1).DepartmentName & "   " & vobjDepartmentCosting.AllocationPercentage & "% Inserted. ", "", "", gobjGlobalData.CurrentUser.UserName, False)
            Else
                'Evaluate what on the department costing record was updated. Gold doesnt tell us what but we can work out the index number and wht
                'was updated.
                Dim mcolDepartmentCostings As New clsDepartmentCostings

                With gobjVELRERIX
                    ' Loads every costing row for the employee, so the edited row can be picked
                    ' out by its DepartmentIndex.
                    mblnOK = .TorteTecSelectEntityByFK("DepartmentCosting", "Employee", vlngFKEmployee, mcolDepartmentCostings, "")
                End With

                ' objDepartmentCosting is itself the loop variable, so after Exit For it holds the
                ' stored row whose DepartmentIndex equals vlngDepartmentIndex. The comparisons
                ' below use it as the old values.
                For Each objDepartmentCosting In mcolDepartmentCostings.CollectionObj
                    If objDepartmentCosting.DepartmentIndex = vlngDepartmentIndex Then Exit For
                Next

            End If


            If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And objDepartmentCosting.FKDepartment <> vobjDepartmentCosting.FKDepartment) Then
                Dim objDepartment As clsDepartments
                Dim objOldDepartment As clsDepartments
                'Department changed
                objDepartment = New clsDepartments

                With gobjVELRERIX
                    mblnOK = .TorteTecSelectEntity("Department", vobjDepartmentCosting.FKDepartment, objDepartment)
                End With

                mstrNewText = objDepartment.Item(1).DepartmentName
                ' A department key of 0 is treated as no previous department, so the old text is
                ' left empty instead of running a lookup.
                If objDepartmentCosting.FKDepartment = 0 Then
                    mstrOldText = ""
                Else
                    objOldDepartment = New clsDepartments
                    With gobjVELRERIX
                        mblnOK = .TorteTecSelectEntity("Department", objDepartmentCosting.FKDepartment, objOldDepartment)
                    End With

                    mstrOldText = objOldDepartment.Item(1).DepartmentName
                End If

                mblnOK = InsertAuditRecord(vobjCompany.PKCompany, vlngFKEmployee, "Department Changed for Department Costing", mstrOldText, mstrNewText, gobjGlobalData.CurrentUser.UserName, False)
            End If

            ' The percentages are converted with CStr for the old and new text. For example, a
            ' change from 40 to 60 records old "40" and new "60".
            If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And objDepartmentCosting.AllocationPercentage <> vobjDepartmentCosting.AllocationPercentage) Then
                ' % changed
                Dim objDepartment As New clsDepartments

                With gobjVELRERIX
                    mblnOK = .TorteTecSelectEntity("Department", vobjDepartmentCosting.FKDepartment, objDepartment)
                End With

                ' Unlike the department-change record, this one is written only when the
                ' department lookup reports success. If the lookup fails, the percentage change is
                ' silently not recorded.
                If mblnOK Then
                    mblnOK = InsertAuditRecord(vobjCompany.PKCompany, vlngFKEmployee, "Allocation % Changed for Department Costing for department " & objDepartment.Item(1).DepartmentName, CStr(objDepartmentCosting.AllocationPercentage), CStr(vobjDepartmentCosting.AllocationPercentage), gobjGlobalData.CurrentUser.UserName, False)
                End If
            End If

        End If

        Return True

TrapError:
        With Err
            ' Uses the same source-renaming rule as the other handlers, so errors raised here are
            ' tagged with this function's name.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.WriteAuditDeptCosting"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

#End Region

End Module
