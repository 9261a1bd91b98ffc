' Supplies the wording and statutory figures that a report's heading and footer need: a date-range
' label for a tax month, SMP and SSP reclaim figures, a pay-frequency caption, and a stored BACS
' format. The rate functions build a BELDAVO.PAYEX object, give it a PIN and a tax year taken from
' the first four characters of the main form's tax-year combo, and ask it for the rates. The combo
' must therefore hold a year before those functions are called. Each function reports success as a
' Boolean. Unexpected errors are raised again with the function's name as their source.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB
Imports System.Data.OleDb
Imports VELRERIX.clsBulkDataLoadBL
Imports VELRERIX.clsPortalUserBL

Partial Module modReports


    ''' <summary>
    ''' Maps tax months 1 to 12 to the two halves of a period label. For example, month 3 gives "6
    ''' Jun to" for "Date1" and " 5 Jul" for "Date2", which join to "6 Jun to 5 Jul". Any other
    ''' field name leaves rStrDateText unchanged but still returns True. vstrTxtIdentifier is not
    ''' read.
    ''' </summary>
    Private Function ReturnDateText(ByVal vstrTxtName As String, ByVal vstrTxtIdentifier As String, ByVal vlngTaxMonth As Integer, ByRef rStrDateText As String) As Boolean
        'Returns text to be put in date fields as appropriate to the month selected
        On Error GoTo PROC_ERR

        ' Starts as True, so only a month outside 1 to 12 reaches Case Else and returns False.
        ReturnDateText = True

        Select Case vlngTaxMonth
            Case 1
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Apr to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 May"
                End If
            Case 2
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 May to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 Jun"
                End If
            Case 3
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Jun to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 Jul"
                End If
            Case 4
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Jul to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 Aug"
                End If
            Case 5
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Aug to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 Sep"
                End If
            Case 6
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Sep to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 Oct"
                End If
            Case 7
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Oct to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 Nov"
                End If
            Case 8
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Nov to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 Dec"
                End If
            Case 9
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Dec to"
                ElseIf vstrTxtName = "Date2" Then
                    ' Month 9 crosses into the next calendar year, running from 6 Dec to 5 Jan.
                    rStrDateText = " 5 Jan"
                End If
            Case 10
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Jan to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 Feb"
                End If
            Case 11
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Feb to"
                ElseIf vstrTxtName = "Date2" Then
                    rStrDateText = " 5 Mar"
                End If
            Case 12
                If vstrTxtName = "Date1" Then
                    rStrDateText = "6 Mar to"
                ElseIf vstrTxtName = "Date2" Then
                    ' Month 12 ends on 5 Apr and month 1 starts on 6 Apr, so the twelve periods
                    ' follow each other with no gap.
                    rStrDateText = " 5 Apr"
                End If
            Case Else
                ReturnDateText = False
        End Select

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err()
            ' Only errors whose source is this application's assembly are relabelled. Errors
            ' raised by other components keep their own source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.ReturnDateText"
            End If
            ' Raising again sends the error to the caller, so the function gives no Boolean result
            ' in that case.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Returns False unless PAYEX reports PAYErr = 0. When that happens, vblnSER picks between the
    ''' SER and the non-SER reclaim and NI compensation pair. On failure both ByRef arguments are
    ''' left as they were.
    ''' </summary>
    Private Function GetSMPRates(ByRef rdblSMPRec As Double, ByRef rdblSMPComp As Double, ByVal vblnSER As Boolean) As Boolean
        Dim objPAYE As New BELDAVO.PAYEX
        On Error GoTo PROC_ERR

        GetSMPRates = False

        objPAYE.PIN = "PAYE_PIN_PLACEHOLDER"
        ' The first four characters of the combo text must convert to a Short. If they don't,
        ' CShort raises and the error goes through PROC_ERR to the caller.
        objPAYE.TaxYear = CShort(Left(frmMDI.cboTaxYear.Text, 4))
        ' Called only after PIN and TaxYear have been set. Its results are copied out only when
        ' PAYErr is zero.
        objPAYE.SMPRATES()

        If objPAYE.PAYErr <> 0 Then

        Else
            If vblnSER = True Then
                rdblSMPRec = objPAYE.SMPSERReclaim
                rdblSMPComp = objPAYE.SMPSERNIComp

                GetSMPRates = True
            Else
                rdblSMPRec = objPAYE.SMPNoSERReclaim
                rdblSMPComp = objPAYE.SMPNoSERNIComp

                GetSMPRates = True
            End If
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetSMPRates"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Unlike GetSMPRates, this starts as True and becomes False only when PAYErr is not zero. In
    ''' that case the threshold and reclaim rate arguments are not touched.
    ''' </summary>
    Public Function GetSSPRates(ByRef rlngSSPReimburseThresh As Integer, ByRef rlngSSPRecRate As Integer) As Boolean
        Dim objPAYE As New BELDAVO.PAYEX
        On Error GoTo PROC_ERR

        GetSSPRates = True

        objPAYE.PIN = "PAYE_PIN_PLACEHOLDER"
        objPAYE.TaxYear = CShort(Left(frmMDI.cboTaxYear.Text, 4))
        objPAYE.SSPRATES()

        If objPAYE.PAYErr <> 0 Then
            GetSSPRates = False
        Else
            rlngSSPReimburseThresh = objPAYE.SSPReimburseThresh
            rlngSSPRecRate = objPAYE.SSPReclaimRate
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetSSPRates"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Sub PopulateIRRemittanceRptFooter()
    End Sub
    Public Function GetPayFrequency(ByRef rstrPayFrequency As String) As Boolean
        'Get the pay frequency to be shown in the heading of the report as appropriate
        On Error GoTo PROC_ERR

        GetPayFrequency = True

        ' Reads the global gObjReportValues. A frequency that matches none of the cases returns
        ' False and leaves rstrPayFrequency unchanged.
        Select Case gObjReportValues.PayFrequency
            Case "Weekly"
                rstrPayFrequency = "Weekly Payroll"
            Case "Monthly"
                rstrPayFrequency = "Monthly Payroll"
            Case "2-weekly"
                rstrPayFrequency = "2-weekly Payroll"
            Case "4-weekly"
                rstrPayFrequency = "4-weekly Payroll"
            ' An empty value here means the report spans all frequencies, so the heading names
            ' none in particular.
            Case "" ' All frequencies only have a value of "" for the Reports with multiple selection values
                rstrPayFrequency = "All Pay Frequencies"
            Case Else
                GetPayFrequency = False
        End Select

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.GetPayFrequency"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Stores the format in the module-level mlngBACSFormat, where it stays until the next call. It
    ''' returns True unless the assignment raises.
    ''' </summary>
    Public Function SetBACSFormat(ByVal vlngBACSFormat As String) As Boolean


        On Error GoTo PROC_ERR

        ' Other code in modReports reads this shared field, so this call must come before any code
        ' that uses the format.
        mlngBACSFormat = vlngBACSFormat

        SetBACSFormat = True

PROC_EXIT:

        Exit Function
PROC_ERR:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.SetBACSFormat"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
