Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports VELRERIX.PayrollBL
Imports VELRERIX.SharedBL
Imports BRASAVEL.PensionBLL.PensionSharedBLL
Imports TelreNia1718
Imports TelreNia1718.CommonSharedBLL
Imports TelreNia1718.Common
Imports TelreNia1718.CommonBLL
Imports DORVAVO
Imports CyteFenBLL1718
Imports SysaVio.ReenrolmentBLL
Imports GalneRen1718
Imports GalneRen1718.ShPayroll
Imports GalneRen1718.ShPayPeriod
Imports NORMEVEX
Imports BRASAVEL.PayrollBLL
Imports ADODB
Imports ConnectionClass1718
Imports BELDAVO
Imports BRASAVEL
Imports ScottLogic
Imports NORSAVEL.modEvents
Imports EvlaLio

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

#End Region 'Member Variables

#Region "Public Properties"

    Public Property Populated() As Boolean
        Get
            Return mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            Return mlngModificationMode
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property
#End Region 'Public Properties

#Region "Public Methods"

    ''' <summary>
    ''' Each call creates a new frmMain instance, separate from the default frmMain instance that
    ''' SetUIStyle shows.
    ''' </summary>
    Public Sub ShowMain()
        Dim frm As New frmMain
        frm.Show()
    End Sub

#End Region 'Public Methods

#Region "Private Methods"
    Private Function Initialise() As Boolean

        Const CSTR_MDI_WIDTH As String = "MDIWidth"
        Const CSTR_MDI_HEIGHT As String = "MDIHeight"
        Dim strWidth As String = ""
        Dim strHeight As String = ""
        Dim lngHeight As Long
        Dim lngWidth As Long
        Dim theme As String

        On Error GoTo PROC_ERR

        ' A "TALMEVIK DEV MSG" folder beside the executable turns on start and end message boxes,
        ' and each one halts start-up until it is dismissed.
        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("frmMDI.Initialise - Start")
        End If

        ' Store the preferred date separator (may be changed in options).
        mstrDateSeparator = gobjGlobalData.DateSeparator

        ' Populated stays False while the controls are filled and the UI style is applied, and
        ' becomes True only after both have run.
        Populated = False

        Dim strOSVersion As String

        'Icon setting mine
        DisplayFormIcon(Me)

        ' check the OS version

        strOSVersion = modGeneric.GetOSVersion

        ' set the position of the form
        ' Use entries from the .ini file if exists
        With Me
            .Top = 0
            .Left = 0
            theme = modGeneric.GetTheme()

        End With

        ' GetINIFileString returns True only when the key is present in the Database section of
        ' datafiles\payroll.ini; otherwise a theme-based default is used.
        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", CSTR_MDI_WIDTH, strWidth) = True Then
            ' Val reads only the leading digits, so "1280px" gives 1280, and an empty or
            ' non-numeric entry gives 0.
            lngWidth = Val(strWidth)
        Else
            ' The Contains match is case-sensitive. A theme containing "Custom.theme" gets 1032 x
            ' 745, and any other theme gets 1024 x 742.
            If theme.Contains("Custom.theme") Then
                Me.Width = 1032
                lngWidth = 1032
            Else
                lngWidth = 1024
            End If
        End If

        If GetINIFileString(My.Application.Info.DirectoryPath & "\datafiles\payroll.ini", "Database", CSTR_MDI_HEIGHT, strHeight) = True Then
            lngHeight = Val(strHeight)
        Else
            If theme.Contains("Custom.theme") Then
                lngHeight = 745
            Else
                lngHeight = 742
            End If
        End If

        With Me
            ' CInt throws an OverflowException when an ini value is outside the Integer range;
            ' PROC_ERR then passes it to the caller.
            .Width = CInt(lngWidth)
            .Height = CInt(lngHeight)
        End With
        ' When AutoEnrolmentPIN is set, " + Auto Enrolment" is appended to the variant's title.
        If gobjGlobalData.AutoEnrolmentPIN Then
            Me.Text = gobjGlobalData.CurrentVariant.ApplicationTitle & " + Auto Enrolment"
        Else
            Me.Text = gobjGlobalData.CurrentVariant.ApplicationTitle
        End If


        ' Only the payroll licence variants rename the mode options and menu items; other variants
        ' keep their designer captions.
        Select Case gobjGlobalData.CurrentVariant.VariantType
            Case GalneRen.Payroll.Enums.VariantType.TALMEVIK
                optQPay.Text = "&Payroll"
                optCyneTec.Text = "&Calculator"

                mnuCalculatorQpay.Text = "&Payroll Mode"
                mnuCalculatorCynetec.Text = "&Calculator Mode"

        End Select

        Me.PopulateForm()

        If gobjGlobalData.CurrentUser.QPayMode = True Then
            optQPay.Checked = True
        Else
            optCyneTec.Checked = True
        End If


        ' Set the UI style

        SetUIStyle()

        Me.Populated = True

        UnsetEAForSingleDirectors(True)

        ' The data security check runs only for the Professional feature set.
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = CLng(GalneRen.Generic.Enums.FeatureSet.Professional) Then

            Call DataSecurityCheck()

        End If

        ' When ShowCompany is set, company maintenance opens on the General tab at start-up.
        If gobjGlobalData.ShowCompany Then

            ' Display the User form

            Call mnuCompanyMaintenance(qgCompanyTabNumberEnum.qgTabGeneral)


        End If


        If System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("frmMDI.Initialise - End")
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        With Err()

            ' Errors still carrying the project's default source "NORSAVEL" are relabelled with
            ' this method's name, and are then raised to the caller; other sources pass through
            ' unchanged.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMDI.Initialise"
            .Raise(Err.Number, .Source, Err.Description)

        End With
        GoTo PROC_EXIT
    End Function

    ''' <summary>
    ''' Only the Standard feature set can switch between ribbon and task view; every other feature
    ''' set is held to the payroll view with ToolStripModern hidden. Errors are passed to the
    ''' caller, and success always returns True.
    ''' </summary>
    Public Function SetUIStyle()

        '    Changing the UI style from the ribbon bar.

        Try


            ' Is User Level 1?

            If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = CLng(GalneRen.Generic.Enums.FeatureSet.Standard) Then

                ' Is the user using the default ribbon style?

                If gobjGlobalData.UIStyle = GalneRen.PL.UserInterface.Enums.UIStyle.Classic Then

                    '   Arrange the forms for default ribbon style

                    '   Display or hide any controls not required.

                    ToolStripModern.Visible = False

                    Call Me.SetPayrollView()


                ElseIf gobjGlobalData.UIStyle = GalneRen.PL.UserInterface.Enums.UIStyle.Modern Then


                    '   Arrange the forms for task view style
                    '   Display or hide any controls not required.


                    ' Set the main menu background colour

                    MainMenu1.BackColor = Color.White

                    tbrMain.BackColor = Color.White
                    ToolStripModern.Visible = True
                    With frmMain
                        .Visible = False
                        .Show()
                    End With
                    Call Me.SetStartView()

                End If

                ' Display the my activities menu item for minute users


                MyActivitiesToolStripMenuItem.Visible = True

                If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = CLng(GalneRen.Generic.Enums.FeatureSet.Standard) Then

                    If gobjGlobalData.CurrentConfiguration.enmUIStyle = CLng(GalneRen.PL.UserInterface.Enums.UIStyle.Classic) Then

                        MyActivitiesToolStripMenuItem.Visible = False

                    End If

                End If

            Else

                '   Licence not allowed the switching of UI style.
                ToolStripModern.Visible = False

                Call Me.SetPayrollView()


            End If

        Catch excError As Exception

            Throw excError

        End Try

        Return True

    End Function

    ''' <summary>
    ''' The count and names of the open forms are written only to debug output, and Debug.Print
    ''' calls are dropped from builds without DEBUG defined. Always returns True.
    ''' </summary>
    Public Function DisplayOpenForms() As Boolean

        Dim frmForm As Form
        Dim frmTmp As System.Windows.Forms.FormCollection

        frmTmp = Application.OpenForms
        Debug.Print(frmTmp.Count)

        For Each frmForm In Application.OpenForms
            Debug.Print(frmForm.Name)
        Next

        Return True
    End Function
#End Region 'Private Methods
End Class
