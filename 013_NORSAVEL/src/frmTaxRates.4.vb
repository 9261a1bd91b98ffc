Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.UserControl
Imports System.Windows.Forms
Imports System.IO

Partial Friend Class frmTaxRates
    Inherits System.Windows.Forms.Form

	Public WithEvents lblScottishTaxRate4 As System.Windows.Forms.Label
	Public WithEvents Label121 As System.Windows.Forms.Label
	Public WithEvents lblScottishTaxRate3 As System.Windows.Forms.Label
	Public WithEvents Label123 As System.Windows.Forms.Label
	Public WithEvents lblScottishTaxRate2 As System.Windows.Forms.Label
	Public WithEvents Label125 As System.Windows.Forms.Label
	Public WithEvents lblScottishTaxRate1 As System.Windows.Forms.Label
	Public WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Public WithEvents lblRestOfUKTaxBand1 As System.Windows.Forms.Label
	Public WithEvents Label130 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate1 As System.Windows.Forms.Label
	Public WithEvents Label132 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxBand2 As System.Windows.Forms.Label
	Public WithEvents Label135 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate2 As System.Windows.Forms.Label
	Public WithEvents Label137 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxBand3 As System.Windows.Forms.Label
	Public WithEvents Label139 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate3 As System.Windows.Forms.Label
	Public WithEvents Label141 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxBand4 As System.Windows.Forms.Label
	Public WithEvents Label144 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate4 As System.Windows.Forms.Label
	Public WithEvents Label146 As System.Windows.Forms.Label
	Public WithEvents lblRestOfUKTaxRate5 As System.Windows.Forms.Label
	Public WithEvents Label148 As System.Windows.Forms.Label
	Public WithEvents Label149 As System.Windows.Forms.Label
	Public WithEvents Label150 As System.Windows.Forms.Label
	Public WithEvents Label151 As System.Windows.Forms.Label
	Public WithEvents Label152 As System.Windows.Forms.Label
	Public WithEvents Label153 As System.Windows.Forms.Label

    Public Property TaxYear() As Integer
        Get
            TaxYear = mlngTaxYear
        End Get
        Set(ByVal Value As Integer)
            mlngTaxYear = Value
        End Set
    End Property


    ''' <summary>
    ''' When True, the print button is never shown on any tab.
    ''' </summary>
    Public Property CyneTecPro() As Boolean
        Get
            CyneTecPro = mblnCyneTecPro
        End Get
        Set(ByVal Value As Boolean)
            mblnCyneTecPro = Value
        End Set
    End Property

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub


    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click


        On Error GoTo ErrorHandler

        PrintRate(tabRates.SelectedIndex)

        Exit Sub

ErrorHandler:
        With Err
            ' Source is only renamed while it still holds the project default. The innermost
            ' routine that raised the error therefore keeps its own name as the error passes out
            ' through the handlers that rethrow it.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.cmdPrint_Click"
            DisplayErrorMessage(Err)
        End With


    End Sub
    Private Sub frmTaxRates_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    Private Sub frmTaxRates_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandler


        ShowRates()
        ' This runs after ShowRates, so the button starts hidden. It is shown only when the tab
        ' changes.
        cmdPrint.Visible = False
        Exit Sub

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.Form_Load"
            DisplayErrorMessage(Err)
        End With

    End Sub
    Private Sub tabRates_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabRates.SelectedIndexChanged
        Static intRatesIndex As Short = tabRates.SelectedIndex

        On Error GoTo ErrorHandler


        Dim lngCountABC As Integer
        Dim blnABCVisible As Boolean

        ' Before 2003 nothing on the tab is changed. The markers keep their designer state, and
        ' the print button stays hidden from load.
        If TaxYear < 2003 Then
            Exit Sub
        End If
        ' Tabs 5 to 8 hide the column markers. Every other tab shows them.
        Select Case tabRates.SelectedIndex
            Case 5, 6, 7, 8
                blnABCVisible = False
            Case 3, 4
                blnABCVisible = True
            Case Else
                blnABCVisible = True
        End Select

        ' Both label arrays must hold indices 0 to 15. A missing index raises an error partway
        ' through the loop, which lands in the handler below.
        For lngCountABC = 0 To 15
            lblABC2(lngCountABC).Visible = blnABCVisible
            lblABC1(lngCountABC).Visible = blnABCVisible
        Next lngCountABC


        ' The print button is offered only on the two tabs that PrintRate can build text for, and
        ' never when CyneTecPro is set.
        If tabRates.SelectedIndex = 6 Or tabRates.SelectedIndex = 7 Then
            If CyneTecPro Then
                cmdPrint.Visible = False
            Else
                cmdPrint.Visible = True
            End If
        Else
            cmdPrint.Visible = False

        End If

        Exit Sub

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.Form_Load"
            DisplayErrorMessage(Err)
        End With
        intRatesIndex = tabRates.SelectedIndex


    End Sub


    ''' <summary>
    ''' Writes the text for the given tab to a file beside the program and opens it in Notepad. It
    ''' returns True on success. Errors are passed to the caller, not shown here.
    ''' </summary>
    Public Function PrintRate(ByVal vlngTabIndex As Integer) As Boolean

        On Error GoTo ErrorHandler
        Dim strTxtString As String

        Dim Msgstring1 As String
        Dim sh As Double

        strTxtString = ""
        ' Only tabs 6 and 7 build any text. Any other index leaves the string empty, so a blank
        ' file is still written and opened.
        If vlngTabIndex = 6 Then
            BuildSSPRates(strTxtString)

        ElseIf vlngTabIndex = 7 Then
            BuildStatutoryRates(strTxtString)
        End If

        ' The file is overwritten on every print, and it must be closed before Notepad is started,
        ' or Notepad may open it before the text is flushed to disk.
        Dim stream1 As StreamWriter = New StreamWriter(My.Application.Info.DirectoryPath & "\Statutory Rates .txt")
        stream1.WriteLine(strTxtString)
        stream1.Close()

        Msgstring1 = "Notepad.exe " & My.Application.Info.DirectoryPath & "\Statutory Rates .txt"
        ' Shell returns as soon as Notepad starts, without waiting for it. Style 3 opens it
        ' maximized with focus. The returned process id is not used.
        sh = Shell(Msgstring1, 3)

        PrintRate = True
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.PrintRate"
            ' Rethrows the error to the caller, which here is cmdPrint_Click, where the message is
            ' shown.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    Public Function BuildSSPRates(ByRef rstrTxtString As String) As Boolean
        On Error GoTo ErrorHandler



        ' This replaces the caller's string rather than appending to it.
        rstrTxtString = "PIW Link Days : " & lblPIWLinkDays.Text _
        & vbNewLine & "Waiting Days : " & lblWaitingDays.Text _
        & vbNewLine & "Maximum weeks SSP Payable : " & lblMaxWeeksSSP.Text _
        & vbNewLine & "Average Weekly Earnings Threshold : " & lblSSPThreshold.Text _
        & vbNewLine & "Weekly SSP Rate at and above the Threshold : " & lblSSPRate.Text _
        & vbNewLine & "Reimbursement Threshold as a %age of total NICs, excluding Class 1A  : " & lblSSPRBurse.Text _
        & vbNewLine & "Reclaimable Rate as a %age of SSP value above the Reimbursement Threshold  : " & lblSSPReclaim.Text


        BuildSSPRates = True
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.BuildSSPRates"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function BuildStatutoryRates(ByRef rstrTxtString As String) As Boolean
        On Error GoTo ErrorHandler




        ' From 2011 the paternity lines are labelled OSPP and ASPP, and the KIT days block is
        ' added. Earlier years use SPP and SPPA and have no KIT days.
        If TaxYear >= 2011 Then
            rstrTxtString = "Prior Weeks of Employment " _
            & vbNewLine & "SMP  : " & lblSMPPrior.Text _
            & vbNewLine & "OSPP  : " & lblSPPPrior.Text _
            & vbNewLine & "ASPP  : " & lblSPPAPrior.Text _
            & vbNewLine & "SAP  : " & lblSAPPrior.Text _
            & vbNewLine & "Max weeks at higher rate " _
            & vbNewLine & "SMP  : " & lblSMPMaxHigher.Text _
            & vbNewLine & "Max weeks at standard  rate " _
            & vbNewLine & "SMP  : " & lblSMPStd.Text _
            & vbNewLine & "OSPP  : " & lblSPPStd.Text _
            & vbNewLine & "ASPP  : " & lblSPPAStd.Text _
            & vbNewLine & "SAP  : " & lblSAPStd.Text _
            & vbNewLine & "Maximum KIT days " _
            & vbNewLine & "SMP  : " & lblSMPKITDays.Text _
            & vbNewLine & "OSPP  : " & lblSPPKITDays.Text _
            & vbNewLine & "ASPP  : " & lblSPPAKITDays.Text _
            & vbNewLine & "SAP  : " & lblSAPKITDays.Text _
            & vbNewLine & "Upper (1st 6 weeks) as %age of average weekly earnings " _
            & vbNewLine & "SMP  : " & lblSMPHigher.Text _
            & vbNewLine & "OSPP  : " & lblSPPHigher.Text _
            & vbNewLine & "ASPP  : " & lblSPPAHigher.Text _
            & vbNewLine & "SAP  : " & lblSAPHigher.Text _
            & vbNewLine & "Standard Rate (after 6 weeks) per week " _
            & vbNewLine & "SMP  : " & lblSMPLower.Text _
            & vbNewLine & "OSPP  : " & lblSPPLower.Text _
            & vbNewLine & "ASPP  : " & lblSPPALower.Text _
            & vbNewLine & "SAP  : " & lblSAPLower.Text _
            & vbNewLine

            ' This SER block is the same in both branches, so a change here must be repeated in
            ' the pre-2011 branch.
            rstrTxtString = rstrTxtString & "If SER applies ... " _
            & vbNewLine & "SMP Reclaimable  : " & lblSERClaim.Text _
            & vbNewLine & "NIC Compensation  : " & lblSERComp.Text _
             & vbNewLine & "If SER does NOT apply ... " _
            & vbNewLine & "SMP Reclaimable  : " & lblNoSERClaim.Text _
            & vbNewLine & "NIC Compensation  : " & lblNoSERComp.Text
        Else
            rstrTxtString = "Prior Weeks of Employment " _
            & vbNewLine & "SMP  : " & lblSMPPrior.Text _
            & vbNewLine & "SPP  : " & lblSPPPrior.Text _
            & vbNewLine & "SPPA  : " & lblSPPAPrior.Text _
            & vbNewLine & "SAP  : " & lblSAPPrior.Text _
            & vbNewLine & "Max weeks at higher rate " _
            & vbNewLine & "SMP  : " & lblSMPMaxHigher.Text _
            & vbNewLine & "Max weeks at standard  rate " _
            & vbNewLine & "SMP  : " & lblSMPStd.Text _
            & vbNewLine & "SPP  : " & lblSPPStd.Text _
            & vbNewLine & "SPPA  : " & lblSPPAStd.Text _
            & vbNewLine & "SAP  : " & lblSAPStd.Text _
            & vbNewLine & "Upper (1st 6 weeks) as %age of average weekly earnings " _
            & vbNewLine & "SMP  : " & lblSMPHigher.Text _
            & vbNewLine & "SPP  : " & lblSPPHigher.Text _
            & vbNewLine & "SPPA  : " & lblSPPAHigher.Text _
            & vbNewLine & "SAP  : " & lblSAPHigher.Text _
            & vbNewLine & "Standard Rate (after 6 weeks) per week " _
            & vbNewLine & "SMP  : " & lblSMPLower.Text _
            & vbNewLine & "SPP  : " & lblSPPLower.Text _
            & vbNewLine & "SPPA  : " & lblSPPALower.Text _
            & vbNewLine & "SAP  : " & lblSAPLower.Text _
            & vbNewLine

            rstrTxtString = rstrTxtString & "If SER applies ... " _
            & vbNewLine & "SMP Reclaimable  : " & lblSERClaim.Text _
            & vbNewLine & "NIC Compensation  : " & lblSERComp.Text _
             & vbNewLine & "If SER does NOT apply ... " _
            & vbNewLine & "SMP Reclaimable  : " & lblNoSERClaim.Text _
            & vbNewLine & "NIC Compensation  : " & lblNoSERComp.Text
        End If

        BuildStatutoryRates = True
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmTaxRates.BuildStatutoryRates"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    Private Sub _lblNMW30Sept_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblNMW30Sept_0.Click


    End Sub

    Private Sub _tabRates_TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tabRates_TabPage2.Click

    End Sub
End Class
