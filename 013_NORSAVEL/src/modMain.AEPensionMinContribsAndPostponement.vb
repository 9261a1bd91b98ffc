' Helpers for workplace pension auto-enrolment: granting an access rule on a directory, finding
' the default auto-enrolment pension fund, testing contributions against minimums, and converting
' between postponement indexes and pay period numbers. The fund lookup reads through gobjVELRERIX
' and the global current company; the calculated check reads the current employee's AECategory.
' One minimum check uses fixed percentages chosen by phase start dates, and the other applies
' clsPension rates to pensionable pay. Most functions share one error handler that renames a
' "NORSAVEL" source to the procedure name and re-raises the error.
Imports System.IO
Imports System.Security.AccessControl
Imports VELRERIX
Imports GalneRen.AutoEnrolment.Enums
Imports GalneRen.Pensions.Constants
Imports GalneRen.Pensions.Constants.AEPhasingDates


Partial Module modMain
#Region "AddDirectorySecurity"
    ''' <summary>
    ''' Reads the directory's current access control list, adds one rule and writes the whole list
    ''' back, so existing rules are kept. FileName must name a directory, because DirectoryInfo is
    ''' used.
    ''' </summary>
    Public Sub AddDirectorySecurity(ByVal FileName As String, ByVal Account As String, ByVal Rights As _
       System.Security.AccessControl.FileSystemRights, _
       ByVal ControlType As System.Security.AccessControl.AccessControlType)

        ' Create a new DirectoryInfo object.
        Dim dInfo As DirectoryInfo = New DirectoryInfo(FileName)

        ' Get a DirectorySecurity object that represents the 
        ' current security settings.
        Try
            Dim dSecurity As DirectorySecurity


            ' These progress messages appear only when a "TALMEVIK DEV MSG" folder exists beside
            ' the executable.
            If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then MsgBox("Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()")
            dSecurity = dInfo.GetAccessControl()

            ' Add the FileSystemAccessRule to the security settings.
            If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then MsgBox("dSecurity.AddAccessRule(New FileSystemAccessRule(Account, Rights, ControlType))")
            ' The rule exists only in the in-memory copy until SetAccessControl writes it back
            ' below.
            dSecurity.AddAccessRule(New FileSystemAccessRule(Account, Rights, ControlType))

            If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") = True Then MsgBox("dInfo.SetAccessControl(dSecurity)")
            ' Set the new access settings.
            dInfo.SetAccessControl(dSecurity)
        Catch ex As Exception
            ' Failures are shown to the user and not rethrown, so the caller cannot tell whether
            ' the rule was applied.
            MsgBox(ex.Message)
            If ex.InnerException IsNot Nothing Then MsgBox(ex.InnerException.ToString)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Always returns True unless an error is raised; the answer comes back through rlngPKAEScheme,
    ''' and 0 means no default fund was found.
    ''' </summary>
    Public Function ReturnAEPension(ByRef rlngPKAEScheme As Long, ByVal vlngFKAEPensionSchemeType As Long) As Boolean
        On Error GoTo ErrLabel
        ReturnAEPension = True
        Dim objPensionFunds As New clsPensionFunds
        Dim objPensionFund As Object
        If gobjVELRERIX.TorteTecSelectEntity("PensionFund", CInt(vlngFKAEPensionSchemeType), objPensionFunds) = True Then
            ' This loop has no Exit For, so if several funds of the scheme type are flagged as
            ' default, the last one wins.
            For Each objPensionFund In objPensionFunds.CollectionObj
                If objPensionFund.DefaultAEPension = True Then
                    rlngPKAEScheme = objPensionFund.PKPensionFund
                End If
            Next
        End If
        ' The company-wide search runs only while the key is still 0, so a caller passing a
        ' nonzero value skips it even when the first search found nothing.
        If rlngPKAEScheme = 0 Then
            objPensionFunds = New clsPensionFunds
            If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), objPensionFunds) = True Then
                For Each objPensionFund In objPensionFunds.CollectionObj
                    If objPensionFund.DefaultAEPension = True Then
                        rlngPKAEScheme = objPensionFund.PKPensionFund
                        ' Unlike the first loop, the first flagged company fund wins here.
                        Exit For
                    End If
                Next
            End If
        End If

        Exit Function
ErrLabel:
        Dim objError As ErrObject = Err
        ' Procedure-level errors keep their number and description, and only a generic "NORSAVEL"
        ' source is replaced with this procedure's name.
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modMain.ReturnAEPension"
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

    Public Function MinContribsMade(ByVal vdblEE As Double, _
                                     ByVal vdblER As Double, _
                                     ByVal vdtmDate As Date, _
                                     ByVal vlngenmPensionCalculationOperation As PensionCalculationOperation, _
                                     ByVal vblnEEOnly As Boolean, _
                                     ByRef rdblMinER As Double, _
                                     ByRef rdblMinTotal As Double) As Boolean

        'ver 1 - removedcode related to aemeeting & aenotestaken
        Dim dblPhasing As Double = 1
        ' Returns False when the employer percentage or the total percentage falls below the
        ' minimum for the date; rdblMinER and rdblMinTotal report the minimums used.
        MinContribsMade = True
        On Error GoTo ErrLabel
        'ver 1 - added code to set the value of min employee and employer contings to 0.8 instead of 1
        If vlngenmPensionCalculationOperation = 1 Then
            'use 0.8 for opting in
            dblPhasing = 0.8
        End If

        ' Dates are compared as Julian numbers. Later blocks overwrite earlier ones, so a date on
        ' or after the phase 3 start gets employer 3 and total 8, or 2.4 and 7.4 with the 0.8
        ' factor.
        If CDate2Julian(vdtmDate) < CDate2Julian(dtmPhase2Start) Then
            rdblMinER = (1 * dblPhasing)
            rdblMinTotal = (1 * dblPhasing) + 1
        End If
        If CDate2Julian(vdtmDate) >= CDate2Julian(dtmPhase2Start) Then
            rdblMinER = 2 * dblPhasing
            rdblMinTotal = (2 * dblPhasing) + 3
        End If
        If CDate2Julian(vdtmDate) >= CDate2Julian(dtmPhase3Start) Then
            rdblMinER = (3 * dblPhasing)
            rdblMinTotal = (3 * dblPhasing) + 5
        End If
        ' When vblnEEOnly is True, both tests are skipped and the result stays True. For example,
        ' employer 3 with employee 4 passes the employer test but fails the total of 8.
        If vdblER < rdblMinER And vblnEEOnly = False Then
            MinContribsMade = False
        Else
            If (vdblEE + vdblER) < rdblMinTotal And vblnEEOnly = False Then
                MinContribsMade = False
            End If
        End If
        Exit Function

ErrLabel:
        Dim objError As ErrObject = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "modMain.MinContribsMade"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function
    ''' <summary>
    ''' Works in amounts, not percentages: the rates for the date and operation come from clsPension
    ''' and are applied to vdblPensionablePay3. If the rates cannot be found, the result stays True
    ''' and rdblMinContrib is left unchanged.
    ''' </summary>
    Public Function MinContribsMadeCalculate(vdblAEPensionDeductionEee As Double,
                                             vdblAEPensionDeductionEer As Double,
                                             vdblPensionablePay3 As Double,
                                             lngenmPensionCalculationOperation As PensionCalculationOperation,
                                             vdtmDate As Date,
                                             ByRef rdblMinContrib As Double,
                                             vblnOptinNow As Boolean) As Boolean

        Dim dblAEEEPercent As Double
        Dim dblAEEREPercent As Double
        Dim dblMinEEContrib As Double
        Dim dblMinERContrib As Double
        Dim objPension As New GalneRen.Pensions.Functions.clsPension
        MinContribsMadeCalculate = True
        On Error GoTo ErrLabel
        If objPension.GetContributionRates(vdtmDate, lngenmPensionCalculationOperation, dblAEEEPercent, dblAEEREPercent) = True Then
            ' Each minimum is rounded to two decimals by formatting and reparsing, so 1234.56 at
            ' 5% gives 61.73 rather than 61.728.
            dblMinEEContrib = CDbl((vdblPensionablePay3 * (dblAEEEPercent / 100)).ToString("0.00"))
            dblMinERContrib = CDbl(((vdblPensionablePay3 * (dblAEEREPercent / 100))).ToString("0.00"))
            rdblMinContrib = CDbl((dblMinEEContrib + dblMinERContrib).ToString("0.00"))
            ' Only the employee amount is tested on its own, and the employer amount counts only
            ' through the total. With minimums of 50.00 and 30.00, deductions of 50 and 25 pass
            ' the first test but fail on 75 < 80.
            If vdblAEPensionDeductionEee < dblMinEEContrib Then
                MinContribsMadeCalculate = False
            Else
                If CDbl((vdblAEPensionDeductionEee + vdblAEPensionDeductionEer).ToString("0.00")) < rdblMinContrib Then
                    MinContribsMadeCalculate = False
                End If
            End If
            ' Category 1 always passes, whatever the amounts, although rdblMinContrib is still
            ' filled in.
            If gobjGlobalData.CurrentEmployee.AECategory = 1 Then
                MinContribsMadeCalculate = True
            End If
        End If
        Exit Function

ErrLabel:
        Dim objError As ErrObject = Err
        If UCase(objError.Source) = "NORSAVEL" Then
            objError.Source = "modMain.MinContribsMade"
        End If
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing

    End Function

    ''' <summary>
    ''' Maps a postponement index to a pay period number: weekly and monthly add 1, 2-weekly adds 2
    ''' and 4-weekly adds 4. For example, 2-weekly index 4 gives period 6. Any other frequency
    ''' string returns 0.
    ''' </summary>
    Public Function ConvertPostponementIndexToPayPeriod(ByVal vlngPostponement As Long, ByVal vstrPayFrequency As String) As Long
        On Error GoTo ErrLabel
        Select Case vstrPayFrequency
            Case "Weekly"
                ConvertPostponementIndexToPayPeriod = vlngPostponement + 1
            Case "2-weekly"
                ' Index 0 gives 2, the same result as the general rule below.
                If vlngPostponement = 0 Then
                    ConvertPostponementIndexToPayPeriod = 2
                Else
                    ConvertPostponementIndexToPayPeriod = vlngPostponement + 2
                End If
            Case "4-weekly"
                ' Index 0 gives 4, the same result as the general rule below.
                If vlngPostponement = 0 Then
                    ConvertPostponementIndexToPayPeriod = 4
                Else
                    ConvertPostponementIndexToPayPeriod = vlngPostponement + 4
                End If
            Case "Monthly"
                ConvertPostponementIndexToPayPeriod = vlngPostponement + 1
        End Select

        Exit Function
    ErrLabel:
        Dim objError As ErrObject = Err
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modMain.ConvertPostponementIndexToPayPeriod"
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function
    ''' <summary>
    ''' Reverses ConvertPostponementIndexToPayPeriod, so 2-weekly period 6 gives back index 4. The
    ''' frequency strings must match exactly, and any other string returns 0.
    ''' </summary>
    Public Function ConvertPayPeriodToPostponementIndex(ByVal vlngPostponement As Long, ByVal vstrPayFrequency As String) As Long
        On Error GoTo ErrLabel
        Select Case vstrPayFrequency
            Case "Weekly"
                ConvertPayPeriodToPostponementIndex = vlngPostponement - 1
            Case "2-weekly"
                ' Only the even periods 2 to 12 are mapped. Any other value returns 0, which
                ' cannot be told apart from a real index of 0.
                Select Case vlngPostponement
                    Case 2
                        ConvertPayPeriodToPostponementIndex = 0
                    Case 4
                        ConvertPayPeriodToPostponementIndex = 2
                    Case 6
                        ConvertPayPeriodToPostponementIndex = 4
                    Case 8
                        ConvertPayPeriodToPostponementIndex = 6
                    Case 10
                        ConvertPayPeriodToPostponementIndex = 8
                    Case 12
                        ConvertPayPeriodToPostponementIndex = 10
                End Select
            Case "4-weekly"
                ' Only periods 4, 8 and 12 are mapped. Any other value returns 0.
                Select Case vlngPostponement
                    Case 4
                        ConvertPayPeriodToPostponementIndex = 0
                    Case 8
                        ConvertPayPeriodToPostponementIndex = 4
                    Case 12
                        ConvertPayPeriodToPostponementIndex = 8
                End Select
            Case "Monthly"
                ConvertPayPeriodToPostponementIndex = vlngPostponement - 1
        End Select

        Exit Function
    ErrLabel:
        Dim objError As ErrObject = Err
        If UCase(objError.Source) = "NORSAVEL" Then objError.Source = "modMain.ConvertPayPeriodToPostponementIndex"
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function


End Module
