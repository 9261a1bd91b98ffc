' Records a National Insurance refund against the pay that frmMain has open, in one of two ways:
' the user types employee and employer refund amounts and per-band earnings (manual), or NI is
' recomputed for every pay from a chosen period onward (recalc). Load runs Initialise, which calls
' PopulateForm to fill the controls from frmMain's Pay, PayNIs and PayNIRebate objects and from
' lookups through gobjVELRERIX. PopulateForm clears the Populated flag while it fills the
' controls, so TextChanged events cannot mark the form dirty until it finishes. After that, every
' edit goes through the Dirty setter, which re-runs EnableControls to set the buttons and frames.
' cmdSave sends manual input to Save, which writes back into frmMain, and sends recalc requests to
' Recalc, which leaves its band totals in this form's public properties.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BELDAVO

''' <summary>
''' Every method that reads or writes frmMain finds it by name in Application.OpenForms, so this
''' form expects frmMain to be open while it is shown.
''' </summary>
Friend Class frmNICRebate
	
	Inherits System.Windows.Forms.Form
	
	'------------------------------------------------------------------------------------------------
	'   File:           NICRebate.frm
	'   Description:    Prompt screen for when a National Insurance rebate has been applied
	'------------------------------------------------------------------------------------------------
	
	Private Const mstr_MODULE_NAME As String = "frmNICRebate"
	
	Private Const mstr_CURRENCY_FORMAT As String = "################0.00"
	
	''' <summary>
	''' Holds the value last accepted by the Dirty setter; it changes only after Populated has been
	''' set.
	''' </summary>
	Private mblnDirty As Boolean
	''' <summary>
	''' Gates the Dirty setter. While False, assignments to Dirty are ignored, so the TextChanged
	''' events raised as PopulateForm fills the boxes do not enable Save.
	''' </summary>
	Private mblnPopulated As Boolean
	''' <summary>
	''' True once frmMain.Pay has a non-zero employee or employer refund, or after a successful
	''' Save. It decides whether PopulateForm loads band values from earlier records and whether
	''' Save asks before overwriting.
	''' </summary>
	Private mblnRefundExists As Boolean
	''' <summary>
	''' The NICode1 fields hold totals summed from the PayNI rows as they are already stored. The
	''' NICode2 fields below hold the matching totals recomputed by PAYEX under the NI letter shown
	''' on this form. Recalc fills both sets.
	''' </summary>
	Private mlngNICode1LUNICode As Integer
	Private mdblNICode1UptoLEL As Double
	Private mdblNICode1LELtoET As Double
	Private mdblNICode1ETtoUAP As Double
	Private mdblNICode1UAPtoUEL As Double
	Private mdblNICode1AboveUEL As Double
	Private mdblNICode1NIEE As Double
	Private mdblNICode1NIER As Double
	Private mdblNICode1NITotal As Double
    Private mdblNICode1LELtoSecT As Double
    Private mdblNICode1SecTtoPriT As Double
    Private mdblNICode1PriTtoUAP As Double

    Private mdblNICode1LELtoPriT As Double
    Private mdblNICode1PriTtoSecT As Double
    Private mdblNICode1SecTtoUAP As Double
    Private mdblNICode1SecTtoUEL As Double

    ''' <summary>
    ''' The second set mirrors the first, but PAYEX results are summed into it instead of stored
    ''' PayNI values.
    ''' </summary>
    Private mlngNICode2LUNICode As Integer
	Private mdblNICode2UptoLEL As Double
	Private mdblNICode2LELtoET As Double
	Private mdblNICode2ETtoUAP As Double
	Private mdblNICode2UAPtoUEL As Double
	Private mdblNICode2AboveUEL As Double
	Private mdblNICode2NIEE As Double
	Private mdblNICode2NIER As Double
    Private mdblNICode2NITotal As Double
    Private mdblNICode2LELtoSecT As Double
    Private mdblNICode2SecTtoPriT As Double
    Private mdblNICode2PriTtoUAP As Double
    Private mdblNICode2LELtoPriT As Double
    Private mdblNICode2PriTtoSecT As Double
    Private mdblNICode2SecTtoUAP As Double
    Private mdblNICode2SecTtoUEL As Double

    ''' <summary>
    ''' Default leaves Save disabled and enables Clear only when a refund box has text. Modification
    ''' enables Clear, Close and Save.
    ''' </summary>
    Private Enum qgFormStateEnum

        qgFormStateDefault
        qgFormStateModification

    End Enum

    ''' <summary>
    ''' This property and NICode1LELtoPT both read and write mdblNICode1LELtoSecT. Whichever band
    ''' order Recalc uses, the lowest band total lands in that one field.
    ''' </summary>
    Public Property NICode1LELtoST() As Double
        Get
            Return mdblNICode1LELtoSecT
        End Get
        Set(ByVal Value As Double)
            mdblNICode1LELtoSecT = Value
        End Set
    End Property

    Public Property NICode1SecTtoPriT() As Double
        Get
            Return mdblNICode1SecTtoPriT
        End Get
        Set(ByVal Value As Double)
            mdblNICode1SecTtoPriT = Value
        End Set
    End Property

    Public Property NICode1PriTtoUAP() As Double
        Get
            Return mdblNICode1PriTtoUAP
        End Get
        Set(ByVal Value As Double)
            mdblNICode1PriTtoUAP = Value
        End Set
    End Property

    Public Property NICode2LELtoST() As Double
        Get
            Return mdblNICode2LELtoSecT
        End Get
        Set(ByVal Value As Double)
            mdblNICode2LELtoSecT = Value
        End Set
    End Property

    Public Property NICode2SecTtoPriT() As Double
        Get
            Return mdblNICode2SecTtoPriT
        End Get
        Set(ByVal Value As Double)
            mdblNICode2SecTtoPriT = Value
        End Set
    End Property

    Public Property NICode2PriTtoUAP() As Double
        Get
            Return mdblNICode2PriTtoUAP
        End Get
        Set(ByVal Value As Double)
            mdblNICode2PriTtoUAP = Value
        End Set
    End Property


    ''' <summary>
    ''' Shares its backing field with NICode1LELtoST, so a value set through either name is returned
    ''' by both.
    ''' </summary>
    Public Property NICode1LELtoPT() As Double
        Get
            Return mdblNICode1LELtoSecT
        End Get
        Set(ByVal Value As Double)
            mdblNICode1LELtoSecT = Value
        End Set
    End Property

    Public Property NICode1PriTtoSecT() As Double
        Get
            Return mdblNICode1PriTtoSecT
        End Get
        Set(ByVal Value As Double)
            mdblNICode1PriTtoSecT = Value
        End Set
    End Property

    Public Property NICode1SecTtoUAP() As Double
        Get
            Return mdblNICode1SecTtoUAP
        End Get
        Set(ByVal Value As Double)
            mdblNICode1SecTtoUAP = Value
        End Set
    End Property

    Public Property NICode1SecTtoUEL() As Double
        Get
            Return mdblNICode1SecTtoUEL
        End Get
        Set(ByVal Value As Double)
            mdblNICode1SecTtoUEL = Value
        End Set
    End Property

    ''' <summary>
    ''' Shares mdblNICode2LELtoSecT with NICode2LELtoST in the same way as the NICode1 pair.
    ''' </summary>
    Public Property NICode2LELtoPT() As Double
        Get
            Return mdblNICode2LELtoSecT
        End Get
        Set(ByVal Value As Double)
            mdblNICode2LELtoSecT = Value
        End Set
    End Property

    Public Property NICode2PriTtoSecT() As Double
        Get
            Return mdblNICode2PriTtoSecT
        End Get
        Set(ByVal Value As Double)
            mdblNICode2PriTtoSecT = Value
        End Set
    End Property

    Public Property NICode2SecTtoUAP() As Double
        Get
            Return mdblNICode2SecTtoUAP
        End Get
        Set(ByVal Value As Double)
            mdblNICode2SecTtoUAP = Value
        End Set
    End Property

    Public Property NICode2SecTtoUEL() As Double
        Get
            Return mdblNICode2SecTtoUEL
        End Get
        Set(ByVal Value As Double)
            mdblNICode2SecTtoUEL = Value
        End Set
    End Property

    ''' <summary>
    ''' PopulateForm sets this False on entry and True at its end. Setting it from outside changes
    ''' whether the Dirty setter has any effect.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property NICode1LUNICode() As Integer
        Get
            NICode1LUNICode = mlngNICode1LUNICode
        End Get
        Set(ByVal Value As Integer)
            mlngNICode1LUNICode = Value
        End Set
    End Property

    Public Property NICode1UptoLEL() As Double
        Get
            NICode1UptoLEL = mdblNICode1UptoLEL
        End Get
        Set(ByVal Value As Double)
            mdblNICode1UptoLEL = Value
        End Set
    End Property

    Public Property NICode1LELtoET() As Double
        Get
            NICode1LELtoET = mdblNICode1LELtoET
        End Get
        Set(ByVal Value As Double)
            mdblNICode1LELtoET = Value
        End Set
    End Property

    Public Property NICode1AboveUEL() As Double
        Get
            NICode1AboveUEL = mdblNICode1AboveUEL
        End Get
        Set(ByVal Value As Double)
            mdblNICode1AboveUEL = Value
        End Set
    End Property

    Public Property NICode1NIEE() As Double
        Get
            NICode1NIEE = mdblNICode1NIEE
        End Get
        Set(ByVal Value As Double)
            mdblNICode1NIEE = Value
        End Set
    End Property

    Public Property NICode1NIER() As Double
        Get
            NICode1NIER = mdblNICode1NIER
        End Get
        Set(ByVal Value As Double)
            mdblNICode1NIER = Value
        End Set
    End Property

    Public Property NICode1NITotal() As Double
        Get
            NICode1NITotal = mdblNICode1NITotal
        End Get
        Set(ByVal Value As Double)
            mdblNICode1NITotal = Value
        End Set
    End Property

    Public Property NICode2LUNICode() As Integer
        Get
            NICode2LUNICode = mlngNICode2LUNICode
        End Get
        Set(ByVal Value As Integer)
            mlngNICode2LUNICode = Value
        End Set
    End Property

    Public Property NICode2UptoLEL() As Double
        Get
            NICode2UptoLEL = mdblNICode2UptoLEL
        End Get
        Set(ByVal Value As Double)
            mdblNICode2UptoLEL = Value
        End Set
    End Property

    Public Property NICode2LELtoET() As Double
        Get
            NICode2LELtoET = mdblNICode2LELtoET
        End Get
        Set(ByVal Value As Double)
            mdblNICode2LELtoET = Value
        End Set
    End Property

    Public Property NICode1ETtoUAP() As Double
        Get
            NICode1ETtoUAP = mdblNICode1ETtoUAP
        End Get
        Set(ByVal Value As Double)
            mdblNICode1ETtoUAP = Value
        End Set
    End Property

    Public Property NICode1UAPtoUEL() As Double
        Get
            NICode1UAPtoUEL = mdblNICode1UAPtoUEL
        End Get
        Set(ByVal Value As Double)
            mdblNICode1UAPtoUEL = Value
        End Set
    End Property

    Public Property NICode2ETtoUAP() As Double
        Get
            NICode2ETtoUAP = mdblNICode2ETtoUAP
        End Get
        Set(ByVal Value As Double)
            mdblNICode2ETtoUAP = Value
        End Set
    End Property

    Public Property NICode2UAPtoUEL() As Double
        Get
            NICode2UAPtoUEL = mdblNICode2UAPtoUEL
        End Get
        Set(ByVal Value As Double)
            mdblNICode2UAPtoUEL = Value
        End Set
    End Property

    Public Property NICode2AboveUEL() As Double
        Get
            NICode2AboveUEL = mdblNICode2AboveUEL
        End Get
        Set(ByVal Value As Double)
            mdblNICode2AboveUEL = Value
        End Set
    End Property

    Public Property NICode2NIEE() As Double
        Get
            NICode2NIEE = mdblNICode2NIEE
        End Get
        Set(ByVal Value As Double)
            mdblNICode2NIEE = Value
        End Set
    End Property

    Public Property NICode2NIER() As Double
        Get
            NICode2NIER = mdblNICode2NIER
        End Get
        Set(ByVal Value As Double)
            mdblNICode2NIER = Value
        End Set
    End Property

    Public Property NICode2NITotal() As Double
        Get
            NICode2NITotal = mdblNICode2NITotal
        End Get
        Set(ByVal Value As Double)
            mdblNICode2NITotal = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the stored flag. The setter does nothing until Populated is True; after
    ''' that it stores the value and refreshes the controls for the matching form state.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)

            On Error GoTo PROC_ERR

            Dim Mode As qgFormStateEnum

            ' A Dirty assignment made while the form is being filled is dropped entirely;
            ' mblnDirty is not updated either.
            If Populated Then

                If Value Then
                    Mode = qgFormStateEnum.qgFormStateModification
                Else
                    Mode = qgFormStateEnum.qgFormStateDefault
                End If

                mblnDirty = Value

                ' Re-running EnableControls on every change means the frames are also re-evaluated
                ' against the director rules and the NI letter, not only the buttons.
                Call EnableControls(Mode)

            End If

            Exit Property

' Errors still tagged with the project's default source are relabelled with this member's name,
' then raised again to the caller.
PROC_ERR:
            With Err
                If UCase(.Source) = "NORSAVEL" Then .Source = "frmNICRebate.Dirty (Property Let)"
                .Raise(.Number, .Source, .Description)
            End With

        End Set
    End Property

    ''' <summary>
    ''' Sets which frame is editable from the director rules, the manual/recalc choice and the NI
    ''' letter, then sets the buttons for the requested state. The frame logic runs before the
    ''' button logic, and the NI-letter check comes after the option check so it can override it.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)

        On Error GoTo PROC_ERR

        ' For a director under director NI rules, manual entry is forced: the option frame and the
        ' recalc frame are disabled, and optManual is checked even if the user picked recalc.
        If gobjGlobalData.CurrentEmployee.Director And gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules Then
            Call EnableContainerControls(False, Me, fraSelectRefundOption)
            Call EnableContainerControls(True, Me, fraManual)
            Call EnableContainerControls(False, Me, fraReCalc)
            optManual.Checked = True
            optRecalc.Checked = False
        Else
            ' Outside director rules, exactly one of the manual and recalc frames is enabled,
            ' following whichever option button is checked.
            If optManual.Checked = True Then
                Call EnableContainerControls(True, Me, fraManual)
                Call EnableContainerControls(False, Me, fraReCalc)
            Else
                Call EnableContainerControls(False, Me, fraManual)
                Call EnableContainerControls(True, Me, fraReCalc)
            End If
        End If

        ' For NI letters J, L, S and Z, the recalc frame is disabled even if it was just enabled
        ' above. With optRecalc checked, no entry frame is then usable.
        If txtNICode.Text = "J" Or txtNICode.Text = "L" Or txtNICode.Text = "S" Or txtNICode.Text = "Z" Then
            Call EnableContainerControls(False, Me, fraReCalc)
        End If

        ' Only the two enum values are handled; any other value leaves the buttons as they were.
        Select Case vlngState

            Case qgFormStateEnum.qgFormStateDefault

                ' In the default state, Clear is useful only if there is something to clear.
                ' PopulateForm and the Validating handlers write "0.00" rather than leaving boxes
                ' empty, so Clear is normally enabled after loading.
                If txtEmployeesRefund.Text = "" And txtEmployersRefund.Text = "" Then
                    cmdClear.Enabled = False
                Else
                    cmdClear.Enabled = True
                End If

                cmdClose.Enabled = True
                ' Save stays disabled until an edit sets Dirty to True and switches to the
                ' modification state.
                cmdSave.Enabled = False

            Case qgFormStateEnum.qgFormStateModification

                cmdClear.Enabled = True
                cmdClose.Enabled = True
                cmdSave.Enabled = True

        End Select

        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmNICRebate.EnableControls"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    ''' <summary>
    ''' Sets the form icon and caption, defaults to recalc mode and clears mblnRefundExists, then
    ''' loads the data. It returns the default False because no result is ever assigned; errors are
    ''' raised to frmNICRebate_Load.
    ''' </summary>
    Private Function Initialise() As Boolean

        On Error GoTo PROC_ERR

        Call DisplayFormIcon(Me)
        Me.Text = "NI Refund"
        ' Recalc is chosen before PopulateForm runs, because PopulateForm can switch to manual and
        ' disable recalc when the employee has only one NI code.
        optRecalc.Checked = True
        mblnRefundExists = False

        Call PopulateForm()

        'If in director case and no refund then employee not paid on third party code
        If cboNICode.Items.Count = 0 Then
            ' With no NI codes listed, a manual refund could not be given a code letter in Save,
            ' so manual entry is disabled.
            optManual.Enabled = False
        End If

        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmNICRebate.Initialise"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Fills the NI code list, the refund amounts and the band earnings, the NI letter and the
    ''' period list. It then enables the controls and applies director styling. The band boxes may
    ''' be overwritten several times: first from frmMain.PayNIs, then from frmMain.PayNIRebate or,
    ''' if that is absent, from the stored PayNI rows. The last negative value read for each band
    ''' wins.
    ''' </summary>
    Private Sub PopulateForm()

        On Error GoTo PROC_ERR

        Dim objLUNICode As clsLUNICodes
        Dim objPayNIs As clsPayNIs
        Dim objPays As clsPays
        Dim objPay As clsPay
        Dim objPayNI As clsPayNI
        Dim enumPayNI As System.Collections.IEnumerator
        Dim enumPays As System.Collections.IEnumerator
        Dim frmMain As frmMain

        With Application.OpenForms

            ' Looked up by name, so a form registered under another name would leave frmMain as
            ' Nothing.
            frmMain = .Item("frmMain")

        End With

        ' Set first, so that every TextChanged and SelectedIndexChanged raised while the controls
        ' are filled leaves Dirty untouched.
        Populated = False

        objPays = New clsPays

        ' Returns the employee's pays restricted to distinct NI codes. Each one contributes one
        ' entry to the code list.
        If gobjVELRERIX.TorteTecSelectPayForEmployeeWithUniqueNICodes(gobjGlobalData.CurrentEmployee.PKEmployee, objPays) Then

            ' If the employee has only ever been paid on the current NI code, there is nothing to
            ' recalculate against, so manual entry is forced and the recalc option is disabled.
            If objPays.Count = 1 And gobjGlobalData.CurrentEmployee.FKLUNICode = objPays.Item(1).FKLUNICode Then

                optManual.Checked = True
                optRecalc.Enabled = False
                Call EnableControls(qgFormStateEnum.qgFormStateDefault)

            End If

            ' The list is rebuilt from scratch, so repeated calls, such as the one from Save when
            ' an overwrite is declined, do not duplicate entries.
            cboNICode.Items.Clear()

            enumPays = objPays.CollectionObj.GetEnumerator()
            Do While enumPays.MoveNext()

                objPay = (CType(enumPays.Current, clsPay))

                objLUNICode = New clsLUNICodes

                If gobjVELRERIX.TorteTecSelectEntity("LUNICode", objPay.FKLUNICode, objLUNICode) Then

                    With cboNICode

                        ' That one code description is never offered as a refund code, even if the
                        ' employee has pays on it.
                        If objLUNICode.Item(1).NICode <> "c - (COSR) C/out Employer Only Rate" Then
                            ' Each entry keeps the lookup's primary key as its ID and shows only
                            ' the first letter of the code. Two codes with the same letter
                            ' therefore look identical, and Save reads the ID rather than the
                            ' text.
                            .Items.Add(New DataItem(objLUNICode.Item(1).PKLUNICode, modGeneric.LeftString(objLUNICode.Item(1).NICode, 1)))
                        End If

                    End With

                End If

            Loop

            ' The enumerator is disposed only when it supports IDisposable; collection enumerators
            ' that do not are left alone.
            If TypeOf (enumPays) Is IDisposable Then
                CType(enumPays, IDisposable).Dispose()
            End If

        End If

        With frmMain.Pay

            ' A zero refund is shown as "0.00" and does not count as an existing refund. Any
            ' non-zero amount, including a negative one, is formatted to two places and sets
            ' mblnRefundExists.
            If .NIEeRefund = 0 Then
                txtEmployeesRefund.Text = "0.00"
            Else
                ' Option Strict Off lets the Double convert implicitly to text;
                ' FormatNumber_Renamed then rewrites the box to two decimals.
                txtEmployeesRefund.Text = .NIEeRefund
                Call FormatNumber_Renamed(txtEmployeesRefund, 2)
                mblnRefundExists = True

            End If

            If .NIErRefund = 0 Then
                txtEmployersRefund.Text = "0.00"
            Else
                txtEmployersRefund.Text = .NIErRefund
                Call FormatNumber_Renamed(txtEmployersRefund, 2)
                mblnRefundExists = True

            End If

            ' All five band boxes start at zero, so bands with no negative value anywhere below
            ' still show "0.00".
            txtUptoLEL.Text = "0.00"
            txtLELtoPT.Text = "0.00"
            txtPTtoST.Text = "0.00"
            txtSTtoUEL.Text = "0.00"
            txtAboveUEL.Text = "0.00"

            ' Band values are only looked up when a refund already exists; otherwise the boxes
            ' keep their zero values.
            If mblnRefundExists Then

                enumPayNI = frmMain.PayNIs.CollectionObj.GetEnumerator()
                Do While enumPayNI.MoveNext()

                    objPayNI = (CType(enumPayNI.Current, clsPayNI))

                    ' Refund band earnings are held as negative numbers. Only negative values are
                    ' shown, negated, so a stored -150.5 appears as "150.50"; zero and positive
                    ' values leave the box unchanged.
                    If objPayNI.UP2LELEarn < 0 Then
                        txtUptoLEL.Text = objPayNI.UP2LELEarn * -1
                        Call FormatNumber_Renamed(txtUptoLEL, 2)
                    End If

                    If objPayNI.LELToPriTEarn < 0 Then
                        txtLELtoPT.Text = objPayNI.LELToPriTEarn * -1
                        Call FormatNumber_Renamed(txtLELtoPT, 2)
                    End If

                    If objPayNI.PriTToSecTEarn < 0 Then
                        txtPTtoST.Text = objPayNI.PriTToSecTEarn * -1
                        Call FormatNumber_Renamed(txtPTtoST, 2)
                    End If

                    If objPayNI.SecT2UEL < 0 Then
                        txtSTtoUEL.Text = objPayNI.SecT2UEL * -1
                        Call FormatNumber_Renamed(txtSTtoUEL, 2)
                    End If

                    If objPayNI.AboveUELEarn < 0 Then
                        txtAboveUEL.Text = objPayNI.AboveUELEarn * -1
                        Call FormatNumber_Renamed(txtAboveUEL, 2)
                    End If

                Loop

                If TypeOf (enumPayNI) Is IDisposable Then
                    CType(enumPayNI, IDisposable).Dispose()
                End If

            End If

            ' A rebate held in memory by frmMain, usually from an earlier Save in this session,
            ' takes priority over the PayNI rows read from the database.
            If mblnRefundExists Then
                If Not (frmMain.PayNIRebate Is Nothing) Then

                    ' The same sign rule as above: a stored UP2LELEarn of -80 shows as 80.00.
                    If frmMain.PayNIRebate.UP2LELEarn < 0 Then
                        txtUptoLEL.Text = frmMain.PayNIRebate.UP2LELEarn * -1
                        Call FormatNumber_Renamed(txtUptoLEL, 2)
                    End If

                    If frmMain.PayNIRebate.LELToPriTEarn < 0 Then
                        txtLELtoPT.Text = frmMain.PayNIRebate.LELToPriTEarn * -1
                        Call FormatNumber_Renamed(txtLELtoPT, 2)
                    End If

                    If frmMain.PayNIRebate.PriTToSecTEarn < 0 Then
                        txtPTtoST.Text = frmMain.PayNIRebate.PriTToSecTEarn * -1
                        Call FormatNumber_Renamed(txtPTtoST, 2)
                    End If

                    If frmMain.PayNIRebate.SecT2UEL < 0 Then
                        txtSTtoUEL.Text = frmMain.PayNIRebate.SecT2UEL * -1
                        Call FormatNumber_Renamed(txtSTtoUEL, 2)
                    End If

                    If frmMain.PayNIRebate.AboveUELEarn < 0 Then
                        txtAboveUEL.Text = frmMain.PayNIRebate.AboveUELEarn * -1
                        Call FormatNumber_Renamed(txtAboveUEL, 2)
                    End If

                Else

                    ' With no rebate in memory, the stored PayNI rows for the open pay are read
                    ' instead. Only rows that carry a positive refund are used.
                    objPayNIs = New clsPayNIs

                    If gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", frmMain.Pay.PKPay, objPayNIs, "") Then

                        enumPayNI = objPayNIs.CollectionObj.GetEnumerator()
                        Do While enumPayNI.MoveNext()

                            objPayNI = (CType(enumPayNI.Current, clsPayNI))

                            ' A row qualifies if either its employee or its employer refund is
                            ' above zero; rows with no refund do not change the boxes or the code
                            ' selection.
                            If objPayNI.NIEeRefund > 0 Or objPayNI.NIErRefund > 0 Then

                                objLUNICode = New clsLUNICodes

                                If gobjVELRERIX.TorteTecSelectEntity("LUNICode", objPayNI.FKLUNICode, objLUNICode) Then

                                    ' Selects the code-list entry whose ID matches the row's NI
                                    ' code key, so the list shows the letter the refund was
                                    ' recorded under.
                                    cboNICode.SelectedIndex = GetListIndexFromItemDataCbo(cboNICode, objLUNICode.Item(1).PKLUNICode)

                                End If

                                If objPayNI.UP2LELEarn < 0 Then
                                    txtUptoLEL.Text = objPayNI.UP2LELEarn * -1
                                    Call FormatNumber_Renamed(txtUptoLEL, 2)
                                End If

                                If objPayNI.LELToPriTEarn < 0 Then
                                    txtLELtoPT.Text = objPayNI.LELToPriTEarn * -1
                                    Call FormatNumber_Renamed(txtLELtoPT, 2)
                                End If

                                If objPayNI.PriTToSecTEarn < 0 Then
                                    txtPTtoST.Text = objPayNI.PriTToSecTEarn * -1
                                    Call FormatNumber_Renamed(txtPTtoST, 2)
                                End If

                                If objPayNI.SecT2UEL < 0 Then
                                    txtSTtoUEL.Text = objPayNI.SecT2UEL * -1
                                    Call FormatNumber_Renamed(txtSTtoUEL, 2)
                                End If

                                If objPayNI.AboveUELEarn < 0 Then
                                    txtAboveUEL.Text = objPayNI.AboveUELEarn * -1
                                    Call FormatNumber_Renamed(txtAboveUEL, 2)
                                End If

                            End If

                        Loop

                        If TypeOf (enumPayNI) Is IDisposable Then
                            CType(enumPayNI, IDisposable).Dispose()
                        End If

                    End If

                End If
            Else

                ' Without an existing refund the first listed code is preselected.
                cboNICode.SelectedIndex = 0

            End If

            If mblnRefundExists = True Then
                ' When frmMain already has a refund code, the first list entry is selected,
                ' replacing any selection made from the PayNI rows above.
                If frmMain.NIRefundCode > 0 Then
                    cboNICode.SelectedIndex = 0
                End If

            End If

            ' The letter comes from frmMain's NI code list and is display-only here.
            ' EnableControls, PopulateForm and Recalc all test this text.
            txtNICode.Text = frmMain.cboNICCode.Text

            Call ShowControlColourControl(txtNICode, qgControlTypeEnum.qgControlTypedisplay)

            'Set the Period text box to the most recent period in which has a pay record
            objPays = New clsPays

            ' Reads every pay for the employee to build the period list. Consecutive pays in the
            ' same tax period collapse into one entry.
            If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPays) Then

                Dim lngLastPeriod As Integer
                lngLastPeriod = -1

                enumPays = objPays.CollectionObj.GetEnumerator()
                Do While enumPays.MoveNext()

                    objPay = (CType(enumPays.Current, clsPay))

                    ' Only consecutive repeats are suppressed: periods 1,1,2,3,3 give 1,2,3, but
                    ' 1,2,1 gives three entries. The sentinel -1 lets the first pay through.
                    If objPay.TaxWM <> lngLastPeriod Then
                        cboPeriod.Items.Add(CStr(objPay.TaxWM))
                    End If

                    lngLastPeriod = objPay.TaxWM

                Loop

                If TypeOf (enumPays) Is IDisposable Then
                    CType(enumPays, IDisposable).Dispose()
                End If

                If cboPeriod.Items.Count > 0 Then
                    ' Selects the last entry added, which is the period of the last pay in the
                    ' returned order.
                    cboPeriod.SelectedIndex = cboPeriod.Items.Count - 1
                End If

            End If

        End With

        ' Filling is finished, so Dirty is honoured from here on.
        Populated = True
        ' Because Populated is now True, this reaches EnableControls with the default state,
        ' setting the frames and disabling Save.
        Dirty = False
        objLUNICode = Nothing

        ' Under director NI rules, the refund amounts are styled display-only and the director
        ' message is shown.
        If gobjGlobalData.CurrentEmployee.Director And gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules Then

            Call ShowControlColourControl(txtEmployeesRefund, qgControlTypeEnum.qgControlTypedisplay)
            Call ShowControlColourControl(txtEmployersRefund, qgControlTypeEnum.qgControlTypedisplay)
            lblDirMsg.Visible = True

        Else

            Call ShowControlColourControl(txtEmployeesRefund, qgControlTypeEnum.qgControlTypeEdit)
            Call ShowControlColourControl(txtEmployersRefund, qgControlTypeEnum.qgControlTypeEdit)
            lblDirMsg.Visible = False

        End If

        ' For NI letters J, L, S and Z, the first period is selected instead of the last,
        ' replacing the earlier choice.
        If txtNICode.Text = "J" Or txtNICode.Text = "L" Or txtNICode.Text = "S" Or txtNICode.Text = "Z" Then
            cboPeriod.SelectedIndex = 0
        End If

        frmMain = Nothing

        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmNICRebate.PopulateForm"
            .Raise(.Number, .Source, .Description)
        End With

    End Sub

    ''' <summary>
    ''' Resets the refund amounts and all eight band boxes to zero with two decimals. Each
    ''' assignment raises TextChanged, which sets Dirty and enables Save. The function always
    ''' returns True.
    ''' </summary>
    Private Function ClearControls()

        ' Uses the runtime FormatNumber, not the FormatNumber_Renamed helper used elsewhere, so
        ' the text follows the current culture's number format.
        txtEmployeesRefund.Text = FormatNumber(0, 2)
        txtEmployersRefund.Text = FormatNumber(0, 2)
        txtUptoLEL.Text = FormatNumber(0, 2)
        txtLELtoET.Text = FormatNumber(0, 2)
        txtETtoUAP.Text = FormatNumber(0, 2)
        txtLELtoPT.Text = FormatNumber(0, 2)
        txtPTtoST.Text = FormatNumber(0, 2)
        txtUAPtoUEL.Text = FormatNumber(0, 2)
        txtSTtoUEL.Text = FormatNumber(0, 2)
        txtAboveUEL.Text = FormatNumber(0, 2)

        ClearControls = True

    End Function

    ''' <summary>
    ''' Validates the manual entry and copies it into frmMain. The refunds go to frmMain.Pay, the
    ''' non-zero band earnings go to a new frmMain.PayNIRebate, and the chosen code goes to frmMain,
    ''' gobjGlobalData and the pay. It returns True on every path that reaches the end, whether or
    ''' not frmMain was updated.
    ''' </summary>
    Private Function Save()

        On Error GoTo PROC_ERR

        Dim objPay As clsPay
        Dim ValidSelection As Boolean
        Dim strErrorMessage As String
        Dim lngResponse As Integer
        Dim objItem As DataItem
        Dim frmMain As frmMain

        With Application.OpenForms

            frmMain = .Item("frmMain")

        End With

        ValidSelection = True

        ' The Validating handlers turn empty boxes into "0.00", so this branch is reached only if
        ' a box was emptied without leaving it.
        If txtEmployeesRefund.Text = "" And txtEmployersRefund.Text = "" Then

            strErrorMessage = "The Employees or Employers NI Refund must be entered"
            Call DisplayWarningMessage(strErrorMessage)

        Else

            ' A code letter is required only when at least one refund is positive by Val. Two zero
            ' refunds can be saved with no code selected.
            If Trim(cboNICode.Text) = "" And (Val(txtEmployeesRefund.Text) > 0 Or Val(txtEmployersRefund.Text) > 0) Then

                ValidSelection = False
                Call DisplayWarningMessage("NI Code letter must be selected when refund values have been entered")

            Else

                ' Once a refund exists, whether loaded or saved earlier in this session, each
                ' further save needs explicit confirmation.
                If mblnRefundExists Then

                    strErrorMessage = "Do you wish to overwrite existing refund"
                    lngResponse = MsgBox(strErrorMessage, (MsgBoxStyle.YesNo Or MsgBoxStyle.Question), gobjGlobalData.ApplicationTitle)

                    If lngResponse = MsgBoxResult.No Then

                        ' Declining reloads the form from frmMain, discarding the user's unsaved
                        ' edits.
                        Call PopulateForm()

                        ValidSelection = False

                    End If

                End If

            End If

            If ValidSelection Then

                ' Pay is updated in place through frmMain's reference; nothing is written to the
                ' database here.
                objPay = frmMain.Pay

                ' With Option Strict Off the text converts to Double implicitly; a non-numeric
                ' value raises a conversion error, which goes to PROC_ERR.
                objPay.NIEeRefund = txtEmployeesRefund.Text
                objPay.NIErRefund = txtEmployersRefund.Text

                ' Only the five boxes in the current band layout are checked and stored. The
                ' LEL-to-ET, ET-to-UAP and UAP-to-UEL boxes are not read by Save.
                If CDbl(txtUptoLEL.Text) > 0 Or CDbl(txtLELtoPT.Text) > 0 Or CDbl(txtPTtoST.Text) > 0 Or CDbl(txtSTtoUEL.Text) > 0 Or CDbl(txtAboveUEL.Text) > 0 Then

                    frmMain.PayNIRebate = New clsPayNI
                    ' Bands are stored negated, matching PopulateForm's rule for reading them
                    ' back: entering 120.00 stores -120, which PopulateForm shows again as 120.00.
                    frmMain.PayNIRebate.UP2LELEarn = txtUptoLEL.Text * -1
                    frmMain.PayNIRebate.LELToPriTEarn = txtLELtoPT.Text * -1
                    frmMain.PayNIRebate.PriTToSecTEarn = txtPTtoST.Text * -1
                    frmMain.PayNIRebate.SecT2UEL = txtSTtoUEL.Text * -1
                    frmMain.PayNIRebate.AboveUELEarn = txtAboveUEL.Text * -1

                End If

                'use the data-item selected rather than the string in the list because string may not be unique
                objItem = cboNICode.Items.Item(cboNICode.SelectedIndex)
                frmMain.NIRefundCode = objItem.ID
                'Unable to update cboNICCode List Box because the list contents is only set when in recalc mode.

                gobjGlobalData.NICCodeforRefund = cboNICode.Text

                ' The pay and the global setting both receive the displayed single letter, while
                ' frmMain.NIRefundCode above receives the lookup key.
                objPay.NIRefundNICode = cboNICode.Text
                ' Set after a successful save so that the next Save in this session asks before
                ' overwriting.
                mblnRefundExists = True
                objPay = Nothing

            End If

        End If

        ' Runs on every path, including failed validation. It disables Save until the next edit.
        Me.Dirty = False
        Save = True

        frmMain = Nothing

        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmNICRebate.Save"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Typing into the code list and picking from it both mark the form as changed.
    ''' </summary>
    Private Sub cboNICode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICode.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub cboNICode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNICode.SelectedIndexChanged
		Me.Dirty = True
    End Sub

	Private Sub cboPeriod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPeriod.TextChanged
		Me.Dirty = True
	End Sub

	Private Sub cboPeriod_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
		Me.Dirty = True
	End Sub

    ''' <summary>
    ''' F1 anywhere on the form opens help, which relies on the form receiving key events before its
    ''' controls.
    ''' </summary>
    Private Sub frmNICRebate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, errors here are shown to the user rather than raised again, so a
    ''' failure while loading leaves the form open with whatever was filled in.
    ''' </summary>
    Private Sub frmNICRebate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR
        Call Initialise()

        Exit Sub

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmNICRebate.Form_Load"
            Call DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		Call ClearControls()
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub

    ''' <summary>
    ''' Sends the input to Save or Recalc depending on the chosen option, then marks frmMain as
    ''' changed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        Dim frmMain As frmMain

        With Application.OpenForms

            frmMain = .Item("frmMain")

        End With

        ' Manual entry goes through Save; otherwise a non-blank period is needed for Recalc.
        If optManual.Checked = True Then
            Call Save()
        Else
            If Trim(cboPeriod.Text) <> "" Then
                ' With Option Strict Off, the period text converts implicitly to the Integer
                ' parameter; text that is not a number raises a conversion error in this handler.
                Call Recalc(cboPeriod.Text)
            Else
                Call DisplayWarningMessage("A period must be selected before performing an NI recalculation")
            End If
        End If

        ' frmMain is marked dirty whatever happened above, including when a warning stopped the
        ' save or recalculation.
        frmMain.Dirty = True

        frmMain = Nothing

    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button being cleared and the one being set, so only the
    ''' newly checked button refreshes the controls. eventSender.Checked is resolved late-bound
    ''' because Option Strict is Off.
    ''' </summary>
    Private Sub optManual_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optManual.CheckedChanged
        If eventSender.Checked Then
            Call EnableControls(qgFormStateEnum.qgFormStateDefault)
        End If

    End Sub

    Private Sub optRecalc_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRecalc.CheckedChanged

        If eventSender.Checked Then
            Call EnableControls(qgFormStateEnum.qgFormStateDefault)
        End If

    End Sub

    Private Sub txtEmployeesRefund_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeesRefund.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtEmployeesRefund_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeesRefund.Enter
        Call SelectText(txtEmployeesRefund, 0)
    End Sub

    ''' <summary>
    ''' Every amount box uses this pattern: the typed character is replaced by ValidDigit's result,
    ''' and a result of 0 marks the key as handled so the box ignores it.
    ''' </summary>
    Private Sub txtEmployeesRefund_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeesRefund.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Every amount box uses this pattern on losing focus. Empty text becomes "0.00" and anything
    ''' else is reformatted to two decimals.
    ''' </summary>
    Private Sub txtEmployeesRefund_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployeesRefund.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtEmployeesRefund.Text = "" Then
            txtEmployeesRefund.Text = "0.00"
        Else
            FormatNumber_Renamed(txtEmployeesRefund, 2)
        End If
        ' Cancel is put back unchanged, so validation never stops focus from leaving the box.
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtEmployersRefund_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployersRefund.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtEmployersRefund_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployersRefund.Enter
        Call SelectText(txtEmployersRefund, 0)
    End Sub

    Private Sub txtEmployersRefund_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployersRefund.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtEmployersRefund_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployersRefund.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtEmployersRefund.Text = "" Then
            txtEmployersRefund.Text = "0.00"
        Else
            FormatNumber_Renamed(txtEmployersRefund, 2)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Recomputes NI for the employee's pays from the given period onward. For each qualifying pay
    ''' it sums the stored PayNI figures into set 1. It also rebuilds a PAYEX record under this
    ''' form's NI letter, runs its NIC calculation and sums the results into set 2. The totals are
    ''' stored in the public NICode1/NICode2 properties; no text box is updated. It returns True
    ''' unless an error is raised.
    ''' </summary>
    Public Function Recalc(ByVal vlngPeriodToRecalcFrom As Integer) As Boolean

        On Error GoTo PROC_ERR

        Dim objLUNICode As clsLUNICodes
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objPayNIs As clsPayNIs
        Dim objPayNI As clsPayNI
        Dim objPayPF As clsPayPensionFunds
        Dim objPays As clsPays
        Dim objPay As clsPay
        Dim objPensionFund As clsPensionFunds
        Dim objTmpPayPF As clsPayPensionFund
        Dim blnIsIRAPP As Boolean
        Dim PAYEX8003 As PAYEX
        Dim strTaxYear As String
        Dim lngDirDays As Integer
        Dim enumPays As System.Collections.IEnumerator
        Dim enumPayPFs As System.Collections.IEnumerator
        Dim frmMain As frmMain
        Dim strupdNICOde As String = ""
        Dim NIC1UptoLEL As Double, NIC1LELtoET As Double, NIC1ETtoUAP As Double, NIC1UAPtoUEL As Double
        Dim NIC1AboveUEL As Double, NIC1EENIC As Double, NIC1ERNIC As Double, NIC1TotalNIC As Double
        Dim NIC2UptoLEL As Double, NIC2LELtoET As Double, NIC2ETtoUAP As Double, NIC2UAPtoUEL As Double
        Dim NIC2AboveUEL As Double, NIC2EENIC As Double, NIC2ERNIC As Double, NIC2TotalNIC As Double
        Dim NIC1LELtoPT As Double, NIC1PTtoST As Double, NIC1STtoUAP As Double, NIC1STtoUEL As Double
        Dim NIC2LELtoPT As Double, NIC2PTtoST As Double, NIC2STtoUAP As Double, NIC2STtoUEL As Double
        Dim NIC1LELtoST As Double, NIC1STtoPT As Double, NIC1PTtoUAP As Double
        Dim NIC2LELtoST As Double, NIC2STtoPT As Double, NIC2PTtoUAP As Double

        With Application.OpenForms

            frmMain = .Item("frmMain")

        End With

        ' frmMain records the starting period before any pay is read, so it is set even if no pays
        ' are found.
        frmMain.NIApplicableFromPeriod = vlngPeriodToRecalcFrom

        objPays = New clsPays

        ' Returns pays in the chosen period and later; an empty result skips the loop and leaves
        ' every total at zero.
        If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(gobjGlobalData.CurrentEmployee.PKEmployee, vlngPeriodToRecalcFrom, objPays) Then

            enumPays = objPays.CollectionObj.GetEnumerator()
            Do While enumPays.MoveNext()

                objPay = (CType(enumPays.Current, clsPay))

                'get the NI Code letter for this pay
                objLUNICode = New clsLUNICodes

                ' strupdNICOde is declared outside the loop, so if this lookup fails it keeps the
                ' letter from the previous pay, or "" for the first.
                If gobjVELRERIX.TorteTecSelectEntity("LUNICode", objPay.FKLUNICode, objLUNICode) Then
                    strupdNICOde = objLUNICode.Item(1).NICode
                End If


                'If (NI recalwd) and (NI code NOT applicable from than pay onwards) then
                If objPay.NIRecalcFromPeriod <= 0 And modGeneric.LeftString(strupdNICOde, 1) <> txtNICode.Text Then

                    ' Reached only for pays that are not already marked for recalculation and
                    ' whose NI letter differs from the one on this form.
                    objPayNIs = New clsPayNIs

                    If gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", objPay.PKPay, objPayNIs, "") Then

                        'Add the NI details for this pay which are not from rebates.
                        objPayNI = objPayNIs.Item(1)

                        ' Overwritten by each qualifying pay, so it ends holding the NI code of
                        ' the last qualifying pay.
                        Me.NICode1LUNICode = objPayNI.FKLUNICode
                        ' Only the first PayNI row of each pay is summed; any further rows for
                        ' that pay are not read.
                        NIC1UptoLEL = NIC1UptoLEL + objPayNI.UP2LELEarn
                        NIC1LELtoET = NIC1LELtoET + objPayNI.LEL2ETEarn
                        NIC1ETtoUAP = NIC1ETtoUAP + objPayNI.ET2UAP
                        NIC1UAPtoUEL = NIC1UAPtoUEL + objPayNI.UAP2UEL
                        NIC1AboveUEL = NIC1AboveUEL + objPayNI.AboveUELEarn
                        NIC1EENIC = NIC1EENIC + objPayNI.NIEE - objPayNI.NIEeRebate
                        NIC1ERNIC = NIC1ERNIC + objPayNI.NIER - objPayNI.NIErRebate
                        NIC1TotalNIC = NIC1TotalNIC + NIC1EENIC + NIC1ERNIC


                        ' STGreaterThanPT picks which band layout is summed. When it is True, the
                        ' bands run LEL to PT, PT to ST, then ST to UAP; otherwise they run LEL to
                        ' ST, ST to PT, then PT to UAP. Only one triple is filled per run.
                        If gobjGlobalData.STGreaterThanPT Then
                            NIC1LELtoPT = NIC1LELtoPT + objPayNI.LELToPriTEarn 'PT
                            NIC1PTtoST = NIC1PTtoST + objPayNI.PriTToSecTEarn 'PT
                            NIC1STtoUAP = NIC1STtoUAP + objPayNI.SecTToUAPEarn
                        Else
                            NIC1LELtoST = NIC1LELtoST + objPayNI.LELToSecTEarn 'PT
                            NIC1STtoPT = NIC1STtoPT + objPayNI.SecTToPriTEarn 'PT
                            NIC1PTtoUAP = NIC1PTtoUAP + objPayNI.PriTToUAPEarn
                        End If

                        ' The band from ST to UEL is summed in both layouts.
                        NIC1STtoUEL = NIC1STtoUEL + objPayNI.SecT2UEL 'PT

                        'Obtain a PAYEX format record for the current pay and calculate the NIC attributable
                        'to it based on the current NI contribution structure
                        PAYEX8003 = New PAYEX
                        With PAYEX8003

                            ' PAYEX takes a fixed PIN string and the first four characters of the
                            ' global tax year.
                            PAYEX8003.PIN = "100000PX8003HX01"

                            PAYEX8003.TaxYear = LeftString(gobjGlobalData.TaxYear, 4)

                            'PayFrequency Valid values - "W" 
                            '                            "F"
                            '                            "M"

                            objLUPayFrequencys = New clsLUPayFrequencys

                            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objPay.FKLUPayFrequency, objLUPayFrequencys) Then

                                ' Quarterly and half-yearly frequencies are passed to PAYEX as
                                ' monthly; other frequencies pass their first letter. If the
                                ' frequency lookup fails, PayFreq keeps whatever PAYEX defaults
                                ' to.
                                Select Case LeftString(objLUPayFrequencys.Item(1).PayFrequency, 1)
                                    Case "Q", "H"
                                        PAYEX8003.PayFreq = "M"
                                    Case Else
                                        PAYEX8003.PayFreq = LeftString(objLUPayFrequencys.Item(1).PayFrequency, 1)
                                End Select

                            End If

                            ' The whole NI gross goes in as basic pay with every other pay and
                            ' deduction bucket at zero, so the recalculation works from NIGrs
                            ' alone.
                            PAYEX8003.BasicPay = objPayNI.NIGrs
                            PAYEX8003.PayTaxNIC = 0
                            PAYEX8003.PayTaxNoNIC = 0
                            PAYEX8003.PayNoTaxNIC = 0
                            PAYEX8003.PayNoTaxNoNIC = 0

                            PAYEX8003.DedTaxNIC = 0
                            PAYEX8003.DedTaxNoNIC = 0
                            PAYEX8003.DedNoTaxNIC = 0
                            PAYEX8003.DedNoTaxNoNIC = 0

                            ' The exact method is sent as "E" and anything else as "T".
                            If objPay.ExactNICMethod = True Then
                                PAYEX8003.NICalc = "E"
                            Else
                                PAYEX8003.NICalc = "T"
                            End If


                            PAYEX8003.NICode = txtNICode.Text

                            ' Letters A, B, C and X set NIContOut to 0 and every other letter sets
                            ' it to 1; the letter is always the one shown on this form, not the
                            ' pay's own code.
                            Select Case PAYEX8003.NICode
                                Case "A", "B", "C", "X"
                                    PAYEX8003.NIContOut = 0
                                Case Else
                                    PAYEX8003.NIContOut = 1
                            End Select

                            'NOTE - just checks they are IRAPP.
                            'Note - not sure that it should be summing pension contributions here.
                            'Not sure what are the rules here.
                            'Do I check if any pension uses IRAPP?
                            'Or do I check that all in the pay are Pension funds?


                            blnIsIRAPP = False

                            objPayPF = New clsPayPensionFunds

                            If gobjVELRERIX.TorteTecSelectPayPensionFunds(objPay.PKPay, objPayPF) = True Then

                                enumPayPFs = objPayPF.CollectionObj.GetEnumerator()
                                Do While enumPayPFs.MoveNext()

                                    objTmpPayPF = (CType(enumPayPFs.Current, clsPayPensionFund))

                                    objPensionFund = New clsPensionFunds

                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objTmpPayPF.FKPensionFund, objPensionFund) Then

                                        ' The flag ends True if any fund found for the pay has
                                        ' IRAPP set, because the loop stops at the first one;
                                        ' funds whose lookup fails are skipped. It was reset to
                                        ' False above for each pay.
                                        blnIsIRAPP = objPensionFund.Item(1).IRAPP

                                        If blnIsIRAPP = True Then Exit Do

                                    End If

                                Loop

                                If TypeOf (enumPayPFs) Is IDisposable Then
                                    CType(enumPayPFs, IDisposable).Dispose()
                                End If

                            End If

                            ' Number of weeks and the director flag come straight from the pay
                            ' record.
                            PAYEX8003.APP = CBool(blnIsIRAPP)
                            PAYEX8003.PayWks = objPay.NoWksPay

                            PAYEX8003.Director = objPay.DirectorsNIApplied
                            strTaxYear = LeftString(gobjGlobalData.TaxYear, 4)

                            ' Days from the start of the tax year to the director date. The start
                            ' date is built as "06", "04" and the year joined by the date
                            ' separator and parsed with CDate, so the day and month reading
                            ' follows the current culture's date order.
                            lngDirDays = CInt(objPay.DirectorDate.ToOADate - CDate("06" & modGeneric.DateSeparator & "04" & modGeneric.DateSeparator & strTaxYear).ToOADate)

                            ' Clamped to 0..364: a director date before the start gives 0, a date
                            ' 10 days after it gives 10, and anything beyond 364 days gives 364.
                            If lngDirDays < 0 Then lngDirDays = 0
                            If lngDirDays > 364 Then lngDirDays = 364

                            PAYEX8003.DirDate = lngDirDays
                            ' Brought-forward NI gross and band earnings are taken from the same
                            ' PayNI row, so PAYEX works from the position before this pay.
                            PAYEX8003.BFNIPayTD = objPayNI.BFNIGrs
                            PAYEX8003.PayonOtherNICodeForDirector = 0
                            PAYEX8003.PayonOtherNICodeForDirectorYTD = 0
                            PAYEX8003.SecondDirectorNICode = 0 '? should come from Pay record rather.
                            PAYEX8003.BFUP2LELEarn = objPayNI.BFUP2LELEarn
                            PAYEX8003.BFLEL2ETEarn = objPayNI.BFLEL2ETEarn
                            PAYEX8003.BFET2UAPEarn = objPayNI.BFET2UAP
                            PAYEX8003.BFUAP2UELEarn = objPayNI.BFUAP2UEL
                            PAYEX8003.BFAboveUEL = objPayNI.BFAboveUELEarn

                            ' The brought-forward triple follows the same STGreaterThanPT choice
                            ' as the totals above.
                            If gobjGlobalData.STGreaterThanPT Then

                                PAYEX8003.BFLEL2PriTEarn = objPayNI.BFLELToPriTEarn
                                PAYEX8003.BFPriT2SecTEarn = objPayNI.BFPriTToSecTEarn
                                PAYEX8003.BFSecT2UAPEarn = objPayNI.BFSecTToUAPEarn

                            Else

                                PAYEX8003.BFLEL2SecTEarn = objPayNI.BFLELToSecTEarn
                                PAYEX8003.BFSecT2PriTEarn = objPayNI.BFSecTToPriTEarn
                                PAYEX8003.BFPriT2UAPEarn = objPayNI.BFPriTToUAPEarn

                            End If

                            PAYEX8003.BFSecT2UELEarn = objPayNI.BFSecT2UEL

                            ' NIC() performs the calculation; the band and contribution results
                            ' are read from the same object straight afterwards.
                            PAYEX8003.NIC()

                            'Get the results and update the NIC totals for the screen
                            NIC2UptoLEL = NIC2UptoLEL + PAYEX8003.UP2LELEarn
                            ' Set 2 collects PAYEX's outputs. Employee and employer NI are taken
                            ' net of the rebates PAYEX reports, in the same way as set 1.
                            NIC2LELtoET = NIC2LELtoET + PAYEX8003.LEL2EeTEarn
                            NIC2ETtoUAP = NIC2ETtoUAP + PAYEX8003.ET2UAPEarn
                            NIC2UAPtoUEL = NIC2UAPtoUEL + PAYEX8003.UAP2UELEarn
                            NIC2AboveUEL = NIC2AboveUEL + PAYEX8003.AboveUEL
                            NIC2EENIC = NIC2EENIC + PAYEX8003.NIEE - PAYEX8003.NIEeRebate
                            NIC2ERNIC = NIC2ERNIC + PAYEX8003.NIER - PAYEX8003.NIErRebate
                            NIC2TotalNIC = NIC2TotalNIC + NIC2EENIC + NIC2ERNIC

                            ' Result bands are summed under the same layout choice as the stored
                            ' bands.
                            If gobjGlobalData.STGreaterThanPT Then

                                NIC2LELtoPT = NIC2LELtoPT + PAYEX8003.LEL2PriTEarn 'PT
                                NIC2PTtoST = NIC2PTtoST + PAYEX8003.PriT2SecTEarn 'PT
                                NIC2STtoUAP = NIC2STtoUAP + PAYEX8003.SecT2UAPEarn 'PT

                            Else

                                NIC2LELtoST = NIC2LELtoST + PAYEX8003.LEL2SecTEarn 'PT
                                NIC2STtoPT = NIC2STtoPT + PAYEX8003.SecT2PriTEarn 'PT
                                NIC2PTtoUAP = NIC2PTtoUAP + PAYEX8003.PriT2UAPEarn

                            End If

                            NIC2STtoUEL = NIC2STtoUEL + PAYEX8003.SecT2UELEarn 'PT

                        End With

                    End If

                End If

            Loop

            ' The Dirty reset happens only when pays were found; with none, Dirty is left as it
            ' was.
            If TypeOf (enumPays) Is IDisposable Then
                CType(enumPays, IDisposable).Dispose()
            End If

            Me.Dirty = False

        End If

        ' Copies the local totals into the properties. Totals for the unused band layout stay zero
        ' locally and are not copied.
        Me.NICode1UptoLEL = NIC1UptoLEL
        Me.NICode1LELtoET = NIC1LELtoET
        Me.NICode1ETtoUAP = NIC1ETtoUAP
        Me.NICode1UAPtoUEL = NIC1UAPtoUEL
        Me.NICode1AboveUEL = NIC1AboveUEL
        Me.NICode1NIEE = NIC1EENIC
        Me.NICode1NIER = NIC1ERNIC
        Me.NICode1NITotal = NIC1TotalNIC

        ' Both branches write their LEL band into mdblNICode1LELtoSecT, because NICode1LELtoPT and
        ' NICode1LELtoST share that field.
        If gobjGlobalData.STGreaterThanPT Then
            Me.NICode1LELtoPT = NIC1LELtoPT
            Me.NICode1PriTtoSecT = NIC1PTtoST
            Me.NICode1SecTtoUAP = NIC1STtoUAP
        Else
            Me.NICode1LELtoST = NIC1LELtoST
            Me.NICode1SecTtoPriT = NIC1STtoPT
            Me.NICode1PriTtoUAP = NIC1PTtoUAP
        End If

        Me.NICode1SecTtoUEL = NIC1STtoUEL

        ' The recomputed set 2 is stored the same way, with the same shared field for its LEL
        ' band.
        Me.NICode2UptoLEL = NIC2UptoLEL
        Me.NICode2LELtoET = NIC2LELtoET
        Me.NICode2ETtoUAP = NIC2ETtoUAP
        Me.NICode2UAPtoUEL = NIC2UAPtoUEL
        Me.NICode2AboveUEL = NIC2AboveUEL
        Me.NICode2NIEE = NIC2EENIC
        Me.NICode2NIER = NIC2ERNIC
        Me.NICode2NITotal = NIC2TotalNIC

        If gobjGlobalData.STGreaterThanPT Then
            Me.NICode2LELtoPT = NIC2LELtoPT
            Me.NICode2PriTtoSecT = NIC2PTtoST
            Me.NICode2SecTtoUAP = NIC2STtoUAP
        Else
            Me.NICode2LELtoST = NIC2LELtoST
            Me.NICode2SecTtoPriT = NIC2STtoPT
            Me.NICode2PriTtoUAP = NIC2PTtoUAP
        End If

        Me.NICode2SecTtoUEL = NIC2STtoUEL
        ' True is the only result value; failures raise through PROC_ERR instead.
        Recalc = True

        frmMain = Nothing

        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmNICRebate.Recalc"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' The band boxes follow the same TextChanged, Enter, KeyPress and Validating pattern as the
    ''' refund amount boxes.
    ''' </summary>
    Private Sub txtAboveUEL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAboveUEL.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtAboveUEL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAboveUEL.Enter
        Call SelectText(txtAboveUEL, 0)
    End Sub

    Private Sub txtAboveUEL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAboveUEL.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtAboveUEL_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAboveUEL.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtAboveUEL.Text = "" Then
            txtAboveUEL.Text = "0.00"
        Else
            FormatNumber_Renamed(txtAboveUEL, 2)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtETtoUAP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtETtoUAP.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtETtoUAP_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtETtoUAP.Enter
        Call SelectText(txtETtoUAP, 0)
    End Sub

    Private Sub txtETtoUAP_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtETtoUAP.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtETtoUAP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtETtoUAP.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtETtoUAP.Text = "" Then
            txtETtoUAP.Text = "0.00"
        Else
            FormatNumber_Renamed(txtETtoUAP, 2)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtLELtoET_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLELtoET.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtLELtoET_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLELtoET.Enter
        Call SelectText(txtLELtoET, 0)
    End Sub

    Private Sub txtLELtoET_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLELtoET.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtLELtoET_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLELtoET.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtLELtoET.Text = "" Then
            txtLELtoET.Text = "0.00"
        Else
            FormatNumber_Renamed(txtLELtoET, 2)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtUAPtoUEL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUAPtoUEL.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtUAPtoUEL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUAPtoUEL.Enter
        Call SelectText(txtUAPtoUEL, 0)
    End Sub

    Private Sub txtUAPtoUEL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUAPtoUEL.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtUAPtoUEL_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtUAPtoUEL.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If txtUAPtoUEL.Text = "" Then
            txtUAPtoUEL.Text = "0.00"
        Else
            FormatNumber_Renamed(txtUAPtoUEL, 2)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtUptoLEL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUptoLEL.TextChanged
        Me.Dirty = True
    End Sub

    Private Sub txtUptoLEL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUptoLEL.Enter
        Call SelectText(txtUptoLEL, 0)
    End Sub

    Private Sub txtUptoLEL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUptoLEL.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtUptoLEL_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtUptoLEL.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        If txtUptoLEL.Text = "" Then
            txtUptoLEL.Text = "0.00"
        Else
            FormatNumber_Renamed(txtUptoLEL, 2)
        End If
        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Handler names in this group do not match the controls they serve; the Handles clause decides
    ''' the binding. This one serves txtLELtoPT.
    ''' </summary>
    Private Sub txtLELtoST_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLELtoPT.Enter

        Call SelectText(txtLELtoPT, 0)

    End Sub

    Private Sub txtLELtoST_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLELtoPT.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtLELtoST_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLELtoPT.TextChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Serves txtSTtoUEL despite its name, through its Handles clause.
    ''' </summary>
    Private Sub txtPTtoUAP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSTtoUEL.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtPTtoUAP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTtoUEL.TextChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' Serves txtPTtoST despite its name.
    ''' </summary>
    Private Sub txtSTtoPT_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPTtoST.Enter
        Call SelectText(txtPTtoST, 0)
    End Sub

    Private Sub txtSTtoPT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPTtoST.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = ValidDigit(KeyAscii, False, True)

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtSTtoPT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPTtoST.TextChanged
        Me.Dirty = True
    End Sub

    ''' <summary>
    ''' The validating handlers in this group are bound the same way: txtLELtoPT here, then
    ''' txtSTtoUEL and txtPTtoST below.
    ''' </summary>
    Private Sub txtLELtoST_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLELtoPT.Validating
        Dim Cancel As Boolean = e.Cancel
        If txtLELtoPT.Text = "" Then
            txtLELtoPT.Text = "0.00"
        Else
            FormatNumber_Renamed(txtLELtoPT, 2)
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub txtPTtoUAP_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSTtoUEL.Validating
        Dim Cancel As Boolean = e.Cancel
        If txtSTtoUEL.Text = "" Then
            txtSTtoUEL.Text = "0.00"
        Else
            FormatNumber_Renamed(txtSTtoUEL, 2)
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub txtSTtoPT_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPTtoST.Validating
        Dim Cancel As Boolean = e.Cancel
        If txtPTtoST.Text = "" Then
            txtPTtoST.Text = "0.00"
        Else
            FormatNumber_Renamed(txtPTtoST, 2)
        End If
        e.Cancel = Cancel
    End Sub

    Private Sub fraReCalc_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraReCalc.Enter

    End Sub
End Class
