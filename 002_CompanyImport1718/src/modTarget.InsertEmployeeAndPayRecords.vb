' Inserts employee, employee-setting and pay rows through the shared gobjVELRERIX object, one
' function per entity name, and writes each new primary key back onto the caller's object. Every
' function follows the same path. It calls TorteTecInsertEntity with the entity name, then calls
' WriteToFile with a label, the success flag and a detail string, then calls
' TorteTecSelectEntityLatest for the same entity into a new collection whose first item supplies
' the key. Each function returns True only when both the insert and the read-back succeed. Runtime
' errors are not turned into False; they are raised again to the caller, tagged with the method
' name when they came from this application.
Imports VELRERIX
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Module modTarget

    ''' <summary>
    ''' Inserts the employee and, on success, copies the key of the latest Employee row read back
    ''' onto robjEmployee.PKEmployee. PKEmployee is the only field this function sets on the object.
    ''' </summary>
    Public Function InsertEmployeeRecord(ByRef robjEmployee As clsEmployee) As Boolean

        ' Any runtime error below jumps to PROC_ERR. A failure inside the library, or while
        ' reading item 1 of the collection, reaches the caller as a raised error rather than as a
        ' False result.
        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        ' The same entity name string is passed to the select-latest call below. Changing one
        ' without the other would take the key from a different entity.
        blnOK = gobjVELRERIX.TorteTecInsertEntity("Employee", robjEmployee, lngPK)

        ' The log entry is written before the read-back, so its flag reflects the insert alone; a
        ' later read-back failure does not appear in it. The detail is the surname wrapped in
        ' square brackets.
        WriteToFile("Insert Employee", blnOK, "[" & robjEmployee.Surname & "]")

        If blnOK Then

            Dim objEmployees As New clsEmployees

            ' blnOK is reused here. If the read-back fails, the function returns False even though
            ' the row was already inserted, and PKEmployee keeps whatever value it had.
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("Employee", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objEmployees)
            If blnOK Then
                ' Item 1 of the returned collection is taken as the row just inserted.
                robjEmployee.PKEmployee = objEmployees(1).PKEmployee
                objEmployees.Clear()
            End If

            objEmployees = Nothing

        End If

        InsertEmployeeRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            ' Errors whose Source equals the application title get the method name as Source, so
            ' the caller can see where they arose. The comparison ignores case because both sides
            ' go through UCase. Errors from other components keep their own Source.
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertEmployeeRecord"
            End If
            ' Raising again passes the error upward with its original number and description. The
            ' caller then gets the error instead of a Boolean, and its own handler decides what
            ' happens.
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Same insert-then-read-back sequence for the EmployeeBF entity. On success,
    ''' robjEmployeeBF.PKEmployeeBF holds the key of item 1 from the read-back.
    ''' </summary>
    Public Function InsertEmployeeBFRecord(ByRef robjEmployeeBF As clsEmployeeBF) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeBF", robjEmployeeBF, lngPK)

        ' Only the label and the flag carry information here, because the detail string is empty.
        WriteToFile("Insert EmployeeBF", blnOK, "")

        If blnOK Then

            Dim objEmployeeBFs As New clsEmployeeBFs

            ' A False from this read-back makes the call return False, although the EmployeeBF row
            ' is already inserted.
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("EmployeeBF", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objEmployeeBFs)
            If blnOK Then
                robjEmployeeBF.PKEmployeeBF = objEmployeeBFs(1).PKEmployeeBF
                objEmployeeBFs.Clear()
            End If

            objEmployeeBFs = Nothing

        End If

        InsertEmployeeBFRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertEmployeeBFRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeeBFNI row and, when both calls succeed, copies the key of item 1 of the
    ''' read-back onto robjEmployeeBFNI.PKEmployeeBFNI.
    ''' </summary>
    Public Function InsertEmployeeBFNIRecord(ByRef robjEmployeeBFNI As clsEmployeeBFNI) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeBFNI", robjEmployeeBFNI, lngPK)

        WriteToFile("Insert EmployeeBFNI", blnOK, "")

        If blnOK Then

            Dim objEmployeeBFNIs As New clsEmployeeBFNIs

            ' The entity name here must match the one passed to TorteTecInsertEntity above.
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("EmployeeBFNI", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objEmployeeBFNIs)
            If blnOK Then
                robjEmployeeBFNI.PKEmployeeBFNI = objEmployeeBFNIs(1).PKEmployeeBFNI
                objEmployeeBFNIs.Clear()
            End If

            objEmployeeBFNIs = Nothing

        End If

        InsertEmployeeBFNIRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertEmployeeBFNIRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeePayFrequencyBF row. The read-back and key copy work as in
    ''' InsertEmployeeRecord, but the key goes to PKEmployeePayFrequencyBF.
    ''' </summary>
    Public Function InsertEmployeePayFrequencyBFRecord(ByRef robjEmployeePayFrequencyBF As clsEmployeePayFrequencyBF) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeePayFrequencyBF", robjEmployeePayFrequencyBF, lngPK)

        WriteToFile("Insert EmployeePayFrequencyBF", blnOK, "")

        If blnOK Then

            Dim objEmployeePayFrequencyBFs As New clsEmployeePayFrequencyBFs

            ' The key field and the entity name differ for each pay-frequency function, so each
            ' needs its own collection type.
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("EmployeePayFrequencyBF", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objEmployeePayFrequencyBFs)
            If blnOK Then
                robjEmployeePayFrequencyBF.PKEmployeePayFrequencyBF = objEmployeePayFrequencyBFs(1).PKEmployeePayFrequencyBF
                objEmployeePayFrequencyBFs.Clear()
            End If

            objEmployeePayFrequencyBFs = Nothing

        End If

        InsertEmployeePayFrequencyBFRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertEmployeePayFrequencyBFRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeePayFrequencyLast row. This is a separate entity from the BF and Curr
    ''' variants, with its own key field, PKEmployeePayFrequencyLast.
    ''' </summary>
    Public Function InsertEmployeePayFrequencyLastRecord(ByRef robjEmployeePayFrequencyLast As clsEmployeePayFrequencyLast) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeePayFrequencyLast", robjEmployeePayFrequencyLast, lngPK)

        WriteToFile("Insert EmployeePayFrequencyLast", blnOK, "")

        If blnOK Then

            Dim objEmployeePayFrequencyLasts As New clsEmployeePayFrequencyLasts

            ' If this read-back fails, PKEmployeePayFrequencyLast is left unchanged and the
            ' function returns False.
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("EmployeePayFrequencyLast", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objEmployeePayFrequencyLasts)
            If blnOK Then
                robjEmployeePayFrequencyLast.PKEmployeePayFrequencyLast = objEmployeePayFrequencyLasts(1).PKEmployeePayFrequencyLast
                objEmployeePayFrequencyLasts.Clear()
            End If

            objEmployeePayFrequencyLasts = Nothing

        End If

        InsertEmployeePayFrequencyLastRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertEmployeePayFrequencyLastRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeePayFrequencyCurr row and sets PKEmployeePayFrequencyCurr from item 1 of
    ''' the read-back when both calls succeed.
    ''' </summary>
    Public Function InsertEmployeePayFrequencyCurrRecord(ByRef robjEmployeePayFrequencyCurr As clsEmployeePayFrequencyCurr) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeePayFrequencyCurr", robjEmployeePayFrequencyCurr, lngPK)

        WriteToFile("Insert EmployeePayFrequencyCurr", blnOK, "")

        If blnOK Then

            Dim objEmployeePayFrequencyCurrs As New clsEmployeePayFrequencyCurrs

            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("EmployeePayFrequencyCurr", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objEmployeePayFrequencyCurrs)
            If blnOK Then
                robjEmployeePayFrequencyCurr.PKEmployeePayFrequencyCurr = objEmployeePayFrequencyCurrs(1).PKEmployeePayFrequencyCurr
                objEmployeePayFrequencyCurrs.Clear()
            End If

            objEmployeePayFrequencyCurrs = Nothing

        End If

        InsertEmployeePayFrequencyCurrRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            ' Source is replaced only when it matches the application title, so an error already
            ' tagged by an inner method keeps that inner name.
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertEmployeePayFrequencyCurrRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeePensionFund row, then reads back the latest EmployeePensionFund and
    ''' stores its key in PKEmployeePensionFund.
    ''' </summary>
    Public Function InsertEmployeePensionFundRecord(ByRef robjEmployeePensionFund As clsEmployeePensionFund) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", robjEmployeePensionFund, lngPK)

        WriteToFile("Insert EmployeePensionFund", blnOK, "")

        If blnOK Then

            Dim objEmployeePensionFunds As New clsEmployeePensionFunds

            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("EmployeePensionFund", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objEmployeePensionFunds)
            If blnOK Then
                robjEmployeePensionFund.PKEmployeePensionFund = objEmployeePensionFunds(1).PKEmployeePensionFund
                objEmployeePensionFunds.Clear()
            End If

            objEmployeePensionFunds = Nothing

        End If

        InsertEmployeePensionFundRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertEmployeePensionFundRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' The method name is shortened to AddDed, but the entity name, log label and key field all use
    ''' the full EmployeeAdditionDeduction.
    ''' </summary>
    Public Function InsertEmployeeAddDedRecord(ByRef robjEmployeeAdditionDeduction As clsEmployeeAdditionDeduction) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeAdditionDeduction", robjEmployeeAdditionDeduction, lngPK)

        WriteToFile("Insert EmployeeAdditionDeduction", blnOK, "")

        If blnOK Then

            Dim objEmployeeAdditionDeductions As New clsEmployeeAdditionDeductions

            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("EmployeeAdditionDeduction", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objEmployeeAdditionDeductions)
            If blnOK Then
                robjEmployeeAdditionDeduction.PKEmployeeAdditionDeduction = objEmployeeAdditionDeductions(1).PKEmployeeAdditionDeduction
                objEmployeeAdditionDeductions.Clear()
            End If

            objEmployeeAdditionDeductions = Nothing

        End If

        InsertEmployeeAddDedRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            ' The Source set here is the method name InsertEmployeeAddDedRecord, not the entity
            ' name.
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertEmployeeAddDedRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts a TaxCredit row and sets PKTaxCredit from item 1 of the read-back when both calls
    ''' succeed.
    ''' </summary>
    Public Function InsertTaxCreditRecord(ByRef robjTaxCredit As clsTaxCredit) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("TaxCredit", robjTaxCredit, lngPK)

        ' The detail joins StartDate and EndDate with " - ", then appends DayRate formatted
        ' through Support.Format with the given pattern, all inside square brackets.
        WriteToFile("Insert TaxCredit", blnOK, "[" & robjTaxCredit.StartDate & " - " & robjTaxCredit.EndDate & Support.Format(robjTaxCredit.DayRate, ", £.00 per day") & "]")

        If blnOK Then

            Dim objTaxCredits As New clsTaxCredits

            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("TaxCredit", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objTaxCredits)
            If blnOK Then
                robjTaxCredit.PKTaxCredit = objTaxCredits(1).PKTaxCredit
                objTaxCredits.Clear()
            End If

            objTaxCredits = Nothing

        End If

        InsertTaxCreditRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertTaxCreditRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts a Pay row and sets PKPay from item 1 of the latest Pay rows read back.
    ''' </summary>
    Public Function InsertPayRecord(ByRef robjPay As clsPay) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("Pay", robjPay, lngPK)

        ' The detail names the tax period. For example, TaxWM 5 gives "[Tax Period 5]".
        WriteToFile("Insert Pay", blnOK, "[Tax Period " & robjPay.TaxWM & "]")

        If blnOK Then

            Dim objPays As New clsPays

            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("Pay", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objPays)
            If blnOK Then
                robjPay.PKPay = objPays(1).PKPay
                objPays.Clear()
            End If

            objPays = Nothing

        End If

        InsertPayRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertPayRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PayAdditionDeduction row. On success, PKPayAdditionDeduction is taken from item 1
    ''' of the read-back.
    ''' </summary>
    Public Function InsertPayAddDedRecord(ByRef robjPayAdditionDeduction As clsPayAdditionDeduction) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", robjPayAdditionDeduction, lngPK)

        WriteToFile("Insert PayAdditionDeduction", blnOK, "")

        If blnOK Then

            Dim objPayAdditionDeductions As New clsPayAdditionDeductions

            ' A False here overrides the successful insert in the return value.
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("PayAdditionDeduction", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objPayAdditionDeductions)
            If blnOK Then
                robjPayAdditionDeduction.PKPayAdditionDeduction = objPayAdditionDeductions(1).PKPayAdditionDeduction
                objPayAdditionDeductions.Clear()
            End If

            objPayAdditionDeductions = Nothing

        End If

        InsertPayAddDedRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertPayAddDedRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PayPensionFund row and, when both calls succeed, stores the read-back key in
    ''' PKPayPensionFund.
    ''' </summary>
    Public Function InsertPayPensionFundRecord(ByRef robjPayPensionFund As clsPayPensionFund) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("PayPensionFund", robjPayPensionFund, lngPK)

        WriteToFile("Insert PayPensionFund", blnOK, "")

        If blnOK Then

            Dim objPayPensionFunds As New clsPayPensionFunds

            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("PayPensionFund", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objPayPensionFunds)
            If blnOK Then
                robjPayPensionFund.PKPayPensionFund = objPayPensionFunds(1).PKPayPensionFund
                objPayPensionFunds.Clear()
            End If

            objPayPensionFunds = Nothing

        End If

        InsertPayPensionFundRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertPayPensionFundRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PayTaxCredit row and copies the key of item 1 of the read-back onto
    ''' PKPayTaxCredit.
    ''' </summary>
    Public Function InsertPayTaxCreditRecord(ByRef robjPayTaxCredit As clsPayTaxCredit) As Boolean

        On Error GoTo PROC_ERR

        Dim lngPK As Long = -1
        Dim blnOK As Boolean

        blnOK = gobjVELRERIX.TorteTecInsertEntity("PayTaxCredit", robjPayTaxCredit, lngPK)

        WriteToFile("Insert PayTaxCredit", blnOK, "")

        If blnOK Then

            Dim objPayTaxCredits As New clsPayTaxCredits

            ' Only a successful read-back sets the key. Any error while reading item 1 is raised
            ' again from PROC_ERR under this method's name.
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("PayTaxCredit", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, objPayTaxCredits)
            If blnOK Then
                robjPayTaxCredit.PKPayTaxCredit = objPayTaxCredits(1).PKPayTaxCredit
                objPayTaxCredits.Clear()
            End If

            objPayTaxCredits = Nothing

        End If

        InsertPayTaxCreditRecord = blnOK
        Exit Function

PROC_ERR:

        With Err
            If (UCase(.Source) = UCase(My.Application.Info.Title)) Then
                .Source = "modTarget.InsertPayTaxCreditRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

End Module
