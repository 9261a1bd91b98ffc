' Builds a taxable "Retention Labour" deduction record for the current company and inserts it
' through the VELRERIX entity layer. It returns whether the insert succeeded. Any error is
' re-raised to the caller.
Imports VELRERIX

Partial Module modMain


    Public Function InsertRetentionLabourDeduction() As Boolean

        On Error GoTo ErrHandler

        Dim lngKey As Integer
        Dim blnResult As Boolean
        Dim objAdditionDeduction As New clsAdditionDeduction
        Dim objGeneralLedgers As clsGeneralLedgers

        With objAdditionDeduction

            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany

            objGeneralLedgers = New clsGeneralLedgers
            SelectGLRecords(objGeneralLedgers)

            ' Can't link to another entity as it doesn't have the key yet.
            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", gobjGlobalData.CurrentCompany.PKCompany, lngKey)
            ' lngKey is reused for every lookup, so each assignment must come straight after its
            ' own lookup or it would take the previous entity's key.
            .FKGeneralLedger = lngKey

            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("BillingRate", gobjGlobalData.CurrentCompany.PKCompany, lngKey)
            .FKBillingRate = lngKey

            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Customer", gobjGlobalData.CurrentCompany.PKCompany, lngKey)
            .FKCustomer = lngKey

            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", gobjGlobalData.CurrentCompany.PKCompany, lngKey)
            .FKDepartment = lngKey

            .Description = "Retention Labour"
            .ShortDesc = "Q003"
            ' Addition is False, and Tax is the only calculation flag set to True.
            .Addition = False
            .Tax = True
            .NIC = False
            .Pension = False
            .HolidayPay = False
            .HolidayCredits = False
            .Holiday = False
            .GrossUp = False
            .Multiplier = 0
            .OptionalRate = 0
            .ReducingBalance = False
            .Modifiable = True
            .Display = False
            .PayslipPriority = 0
            .LockedBy = ""
            .LockedDate = DateNotDefined()
            .CreationDate = Now()
            .ModificationDate = DateNotDefined()
            ' The Boolean from TorteTecInsertEntity becomes the function's return value.
            blnResult = gobjVELRERIX.TorteTecInsertEntity("additiondeduction", objAdditionDeduction, -1)
        End With

        objAdditionDeduction = Nothing

        InsertRetentionLabourDeduction = blnResult

        Exit Function

ErrHandler:

        With Err()

            ' Errors whose source is the project name are relabelled with this routine's name
            ' before being raised again, while other sources pass through unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.InsertRetentionLabourDeduction"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function


End Module
