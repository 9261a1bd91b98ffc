' Exports the rows that a caller places in dsDatset to a DEO schedule file, as XML or CSV, in the
' configured export folder. Loading the form runs Initialise, then PopulateForm, then
' PopulateControls, which picks the format radio button from the company's DEOFormat flag and
' shows the export path. cmdSearch changes and saves that path. cmdCreateFile sends the work to
' BuildXML or BuildCSV. Both read the first table of the dataset, show a progress form, name the
' file from the first row and dispose the dataset after writing. When the form is disposed, the
' chosen format is written back to the company record.
Option Strict Off
Option Explicit On

Imports VELRERIX.clsBL
Imports ADODB
Imports System.IO
Imports NORSAVEL.InstructionProcessor
Imports MSXML2

''' <summary>
''' Helper routines re-raise errors to their caller, and the click handlers show them to the user
''' instead, so every failure reaches a message box through a click handler.
''' </summary>
Public Class frmDEOExport
#Region " Windows Form Designer generated code "
#End Region
    Private Const mstr_MODULE_NAME As String = "frmDEOExport"
    ''' <summary>
    ''' Only read and written through DirtyCompanies; nothing else on this form uses it.
    ''' </summary>
    Private mblnDirtyCompanies As Boolean
    Private mlngFreefile As Integer
    ''' <summary>
    ''' Backing value for Dirty; the setter changes it only while Populated is True.
    ''' </summary>
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Guards Dirty so that it is ignored until Initialise has finished filling the controls.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Supplied by the caller before an export. Each builder reads only Tables(0) and disposes this
    ''' dataset after a file is written.
    ''' </summary>
    Private mdsDatset As DataSet

    ''' <summary>
    ''' Passed to EnableControls; Modification when the form is dirty, Default otherwise.
    ''' </summary>
    Private Enum qgFormStateEnum
        qgFormStateDefault = 0
        qgFormStateModification = 1
    End Enum

    Public Property dsDatset() As DataSet
        Get
            dsDatset = mdsDatset
        End Get
        Set(ByVal Value As DataSet)
            mdsDatset = Value
        End Set
    End Property

    Public Property DirtyCompanies() As Boolean
        Get

            DirtyCompanies = mblnDirtyCompanies

        End Get

        Set(ByVal Value As Boolean)
            mblnDirtyCompanies = Value

        End Set

    End Property

    Public Property Populated() As Boolean
        Get

            Populated = mblnPopulated

        End Get

        Set(ByVal Value As Boolean)

            mblnPopulated = Value

        End Set

    End Property

    Public Property Dirty() As Boolean
        Get
            '**********************************************************************
            '* Procedure: Dirty (Property Get)
            '* Purpose  : Returns the Dirty Property.
            '**********************************************************************
            '* Change history:
            '* 09 11 2002 SYS4598 Replicate 2209 behaviour in 2409
            '* 30 06 2006 SYS9044 - Remove dependancy with QPayroll
            '* 05/02/09   xxxx      MOD20 change to qg lib
            '**********************************************************************
            Dirty = mblnDirty

        End Get

        Set(ByVal Value As Boolean)
            '**********************************************************************
            '* Procedure: Dirty (Property Let)
            '* Purpose  : Sets the Dirty Property.
            '**********************************************************************
            '* Change history:
            '* Date       Person    Comments
            '* 20/12/00   xxxx      Form Created?
            '* 09 11 2002 SYS4598 Replicate 2209 behaviour in 2409
            '**********************************************************************
            Dim vntDeposits As Object 'Variant
            ' Holds the state worked out from Value before it is passed to EnableControls.
            Dim lngState As qgFormStateEnum
            Dim intAnswer As Short

            On Error GoTo PropertyLetErr

            ' Before the form is populated the assignment does nothing at all: mblnDirty keeps its
            ' old value and EnableControls is not called.
            If Populated Then
                If mblnDirty = False Then
                    'If we weren't dirty and now we are
                    If Value = True Then
                    End If
                End If

                ' Example: Dirty = True on a populated form gives qgFormStateModification, stores
                ' True, then calls EnableControls with that state.
                If Value = True Then
                    lngState = qgFormStateEnum.qgFormStateModification
                Else
                    lngState = qgFormStateEnum.qgFormStateDefault
                End If

                ' Stored before EnableControls runs, so EnableControls reads the new value if it
                ' checks Dirty.
                mblnDirty = Value
                EnableControls(lngState)

            End If

            Exit Property

PropertyLetErr:
            With Err()
                ' Only errors whose source is "NORSAVEL", in any case, are renamed to this
                ' procedure before being raised again to the caller.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmDEOExport.Dirty (Property Let)"
                End If
                .Raise(Err.Number, .Source, Err.Description)
            End With

        End Set
    End Property

    ''' <summary>
    ''' Returns False, the default, on every path; callers get failures only as raised errors.
    ''' </summary>
    Private Function Initialise() As Boolean
        '**********************************************************************
        '* Procedure: Initialise
        '* Purpose  : Initialises the form to a default state.
        '**********************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '* 05/02/09   xxxx      MOD20 change to qg lib
        On Error GoTo InitialiseErr

        'Set the control defaults. Also sets the Populated property to True
        Populated = False

        ' The icon is set before any data is loaded, so the form looks right even if PopulateForm
        ' raises.
        DisplayFormIcon(Me)

        ' Errors from PopulateForm jump to InitialiseErr, leaving Populated False, so later Dirty
        ' assignments stay ignored.
        PopulateForm()

        'Assume successful initialisation
        Populated = True
        ' Must follow Populated = True, because the Dirty setter ignores values until then; in
        ' this order EnableControls runs once with the Default state.
        Dirty = False

        Exit Function

InitialiseErr:
        ' Same pattern as every handler here: an error whose source is "NORSAVEL", in any letter
        ' case, is relabelled with this procedure's name, then raised again with its number and
        ' description unchanged.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDEOExport.Initialise"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Called only from the Dirty setter, with the state that the new Dirty value maps to.
    ''' </summary>
    Private Sub EnableControls(ByVal vlngState As qgFormStateEnum)
        '**********************************************************************
        '* Procedure: EnableControls
        '* Purpose  : Sets the enabled state of the form controls depending on
        '*            the current state of the record set. Also used to manage
        '*            the form state.
        '**********************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '**********************************************************************

        On Error GoTo EnableControlsErr

        Exit Sub

EnableControlsErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDEOExport.EnableControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub


    ''' <summary>
    ''' Fills the controls from the shared company and configuration objects in gobjGlobalData.
    ''' </summary>
    Private Function PopulateControls() As Boolean
        '***************************************************************
        '* Procedure: PopulateControls
        '* Purpose  : Populates the form controls
        '***************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '* 30 06 2006 SYS9044 - Remove dependancy with QPayroll
        '***************************************************************

        Dim blnOriginalPopulated As Boolean

        On Error GoTo PopulateControlsErr

        '  Fill the controls
        blnOriginalPopulated = Populated
        ' Populated is held False while the controls are set, then restored to the value saved
        ' above, so this routine never changes it overall.
        Populated = False

        ' DEOFormat False means CSV and True means XML; frmDEOExport_Disposed writes the flag back
        ' with the same mapping.
        If Not gobjGlobalData.CurrentCompany.DEOFormat Then
            radCSV.Checked = True
        Else
            radXML.Checked = True
        End If

        ' An empty export path is replaced in the shared configuration, not only on screen, so the
        ' builders later write to the datafiles folder beside the executable. The default is not
        ' saved to the store here.
        If gobjGlobalData.CurrentConfiguration.CMECExportPath.Length = 0 Then
            gobjGlobalData.CurrentConfiguration.CMECExportPath = My.Application.Info.DirectoryPath + "\datafiles\"
        End If

        ' This label is the path that cmdSearch_Click hands to the folder dialog.
        lblDestination.Text = gobjGlobalData.CurrentConfiguration.CMECExportPath

        If Not blnOriginalPopulated Then
            Populated = False
        Else
            Populated = True
        End If

        PopulateControls = True

        Exit Function

PopulateControlsErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDEOExport.PopulateControls"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Wraps PopulateControls so that its errors are relabelled with this procedure's name before
    ''' they reach Initialise.
    ''' </summary>
    Private Sub PopulateForm()
        '***************************************************************
        '* Procedure: PopulateForm
        '* Purpose  : Sets the controls up on the form
        '***************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '***************************************************************

        On Error GoTo PopulateFormErr

        '  Fill the controls
        PopulateControls()

Justbutton:


        Exit Sub

PopulateFormErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDEOExport.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub


    ''' <summary>
    ''' Runs when the form is disposed, so the format last chosen is saved whether the form was left
    ''' through Cancel or in any other way.
    ''' </summary>
    Private Sub frmDEOExport_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        '***************************************************************
        '* Procedure: frmDEOExport_Disposed
        '* Purpose  : Saves the chosen export format
        '***************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '***************************************************************
        Dim blnOK As Boolean

        On Error GoTo PopulateFormErr

        'Save the chosen export format
        If radCSV.Checked = True Then
            ' CSV chosen gives False and any other choice gives True, the reverse of the mapping
            ' in PopulateControls.
            gobjGlobalData.CurrentCompany.DEOFormat = False
        Else
            gobjGlobalData.CurrentCompany.DEOFormat = True

        End If
        ' Saves the whole current company entity through the shared data layer; the Boolean result
        ' is kept in blnOK but is not checked.
        blnOK = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)

        Exit Sub

' Errors here are raised again with the source "frmDEOExport.PopulateForm".
PopulateFormErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDEOExport.PopulateForm"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

    Private Sub frmDEOExport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '***************************************************************
        '* Procedure: frmDEOExport_KeyDown
        '* Purpose  : Shows help on F1
        '***************************************************************
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            ' Help is shown only for F1; all other keys pass through untouched.
            ShowHelp(Me)
        End If


    End Sub

    Private Sub frmDEOExport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '**********************************************************************
        '* Procedure: Form_Load
        '* Purpose  : Arrange form
        '**********************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '* 17/05/06   SYS6271 Reporting Framework Tool.
        '* 05/02/09   xxxx      MOD20 change to qg lib
        '**********************************************************************

        '  initialise
        Initialise()

    End Sub

    ''' <summary>
    ''' Lets the user choose the export folder, then keeps it in the configuration and saves it at
    ''' once.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        '**********************************************************************
        '* Procedure: cmdSearch_Click
        '* Purpose  : Searches for a file path
        '**********************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 06/01/99   Procedure reworked
        '**********************************************************************

        Dim blnOK As Boolean

        On Error GoTo FormCMDErr

        ' The current path goes into the shared FilePath before the dialog opens, and FilePath is
        ' read back after the dialog closes. This global is how the chosen folder comes back from
        ' frmSelectFolder.
        gobjGlobalData.FilePath = lblDestination.Text

stdUIFiles:
        ' The file name controls are turned off and SetFileName is False, so the dialog is used to
        ' pick only a folder. ShowDialog blocks until it closes.
        With New frmSelectFolder
            With .cmdOK
                .Enabled = True
            End With

            With .txtFileName

                .Enabled = False
            End With

            With .lblFileName
                .Enabled = False
            End With

            .SetFileName = False
            .Text = "Select Folder location for creation of export file"

            .ShowDialog()
        End With

        ' The configuration keeps the path as returned, and the label gets a trailing backslash;
        ' the builders add their own "\" before the file name.
        gobjGlobalData.CurrentConfiguration.CMECExportPath = gobjGlobalData.FilePath
        lblDestination.Text = gobjGlobalData.CurrentConfiguration.CMECExportPath + "\"

        ' The whole configuration entity is saved; the result in blnOK is not checked.
        blnOK = gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)

Justabutton:

        Exit Sub

' This is an event handler, so the error is shown to the user and not raised again.
FormCMDErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDEOExport.cmdSearch_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        '**********************************************************************
        '* Procedure: Form_CMD_Cancel
        '* Purpose  : Processes the CMD_Cancel
        '**********************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '* 17/05/06   SYS6271 Reporting Framework Tool.
        '**********************************************************************
        Me.Close()

    End Sub

    ''' <summary>
    ''' Errors raised by BuildXML or BuildCSV end here and are shown in a message.
    ''' </summary>
    Private Sub cmdCreateFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateFile.Click
        '**********************************************************************
        '* Procedure: cmdCreateFile_Click
        '* Purpose  : Creates the export file in the chosen format
        '**********************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '* 17/05/06   SYS6271 Reporting Framework Tool.
        '**********************************************************************
        On Error GoTo cmdCreateFile_ClickERR
        If radXML.Checked Then
            BuildXML()
        Else
            BuildCSV()

        End If

        Exit Sub
cmdCreateFile_ClickERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDEOExport.cmdCreateFile_Click"
            End If
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Writes one XML document: a DEOSchedule root holding one CompanyLevelInfo, built from the
    ''' first row, and one EmployeeLevelInformation element for each row. It returns False on every
    ''' path.
    ''' </summary>
    Private Function BuildXML() As Boolean
        '**********************************************************************
        '* Procedure: BuildXML
        '* Purpose  : Builds the XML export file
        '**********************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '* 17/05/06   SYS6271 Reporting Framework Tool.
        '**********************************************************************
        Dim dblAmount As Double
        Dim objRow As DataRow
        Dim objTable As DataTable
        Dim lngans As Integer
        Dim objProgress As frmProgress
        ' The XML text node variables below are filled once for each row and appended right away,
        ' so none is reused across rows.
        Dim strCompanyName As String
        Dim lngCount As Integer
        Dim strfile As String = ""
        Dim strForeNames As String
        Dim strSurname As String
        Dim strCmec As String = ""
        Dim strreason As String = ""
        Dim strNino As String = ""
        Dim strEorno As String

        On Error GoTo BuildSchemeExportErr

        Dim strLine As String
        Dim sw As StreamWriter
        Dim objXmlDoc As DOMDocument30
        Dim objXmlElPars As IXMLDOMElement
        Dim objXmlElDoc As IXMLDOMElement
        ' Set only on the first row; every later row appends its employee element to this root.
        Dim objRoot As IXMLDOMElement = Nothing
        objXmlDoc = Nothing
        strCompanyName = ""
        strForeNames = ""
        strSurname = ""
        strCmec = ""

        objTable = dsDatset.Tables(0)
        objProgress = New frmProgress

        Dim appChild As IXMLDOMProcessingInstruction
        Dim elIDOM As IXMLDOMElement
        Dim CompanyLevelInfo As IXMLDOMElement
        Dim EmployerName As IXMLDOMElement
        Dim EmployerNameTEXT As IXMLDOMText
        Dim EmpPAYERef As IXMLDOMElement
        Dim EmpPAYERefText As IXMLDOMText
        Dim EmployerRefNum As IXMLDOMElement
        Dim EmployerRefNumTEXT As IXMLDOMText
        Dim EmployeeLevelInformation As IXMLDOMElement
        Dim Forename As IXMLDOMElement
        Dim ForenameText As IXMLDOMText
        Dim Surname As IXMLDOMElement
        Dim SurnameText As IXMLDOMText
        Dim NINumber As IXMLDOMElement
        Dim NINumberText As IXMLDOMText
        Dim EmployeeRefNum As IXMLDOMElement
        Dim EmployeeRefNumText As IXMLDOMText
        Dim MonthlyAmtDue As IXMLDOMElement
        Dim MonthlyAmtDueText As IXMLDOMText
        Dim MonthlyAmtPaid As IXMLDOMElement
        Dim MonthlyAmtPaidText As IXMLDOMText
        Dim Reason As IXMLDOMElement
        Dim ReasonTEXT As IXMLDOMText
        Dim payfrom As IXMLDOMElement
        Dim payfromTEXT As IXMLDOMText
        Dim PaytoText As IXMLDOMText
        Dim payto As IXMLDOMElement
        Dim TotalAmountPaid As IXMLDOMElement
        Dim TotalAmountPaidTEXT As IXMLDOMText

        'size of progressbar
        With objProgress.prgProgress
            .Minimum = 0
            ' One progress step for each row, so the bar is full when the second loop ends.
            .Maximum = objTable.Rows.Count
            .Value = 0
            .Visible = True
        End With

        objProgress.lblInfo.Text = "Building DEO XML export file"

        objProgress.Show()

        For Each objRow In objTable.Rows
            ' The total is summed in a separate first pass, because TotalAmountPaid is written
            ' into the company block while the first row is processed, before the remaining rows
            ' are visited. Example: amounts 100 and 50.5 give a total of 150.5.
            dblAmount = dblAmount + objRow("dblAmount")

        Next


        For Each objRow In objTable.Rows

            ' strfile is empty only on the first row, so the file name, the overwrite check and
            ' the company-level elements come from that row alone.
            If strfile.Length = 0 Then

                ' Example: lngTaxWM 5, strPayFrequency "M" and strCMECReference "ABC" give "1718 5
                ' M ABC.xml".
                strfile = "1718 " & objRow("lngTaxWM") & " " & objRow("strPayFrequency") & " " & objRow("strCMECReference") & ".xml"
                ' Creates the export folder if it is missing, so the writer later has a folder to
                ' write into.
                If Not Directory.Exists(gobjGlobalData.CurrentConfiguration.CMECExportPath) Then

                    Directory.CreateDirectory(gobjGlobalData.CurrentConfiguration.CMECExportPath)
                End If
                If File.Exists(gobjGlobalData.CurrentConfiguration.CMECExportPath + "\" + strfile) Then

                    ' Yes deletes the old file so that a fresh one can be written. No closes the
                    ' progress form and leaves with nothing written.
                    lngans = MsgBox("File already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                    If lngans = MsgBoxResult.Yes Then
                        File.Delete(gobjGlobalData.CurrentConfiguration.CMECExportPath + "\" + strfile)

                    Else

                        objProgress.Close()
                        Exit Function

                    End If

                End If

                objXmlDoc = New DOMDocument30Class()


                objXmlDoc.validateOnParse = False
                objXmlDoc.preserveWhiteSpace = True

                ' An XML declaration carrying only the version, inserted ahead of any existing
                ' child so that it comes before the root appended below.
                appChild = objXmlDoc.createProcessingInstruction _
                    ("xml", "version=""1.0""")


                objXmlDoc.insertBefore(appChild, objXmlDoc.childNodes.item(0))


                objRoot = objXmlDoc.createElement("DEOSchedule")

                CompanyLevelInfo = objXmlDoc.createElement("CompanyLevelInfo")

                strCompanyName = objRow("strCompanyName")
                ' Employer names longer than 30 characters are cut to their first 30.
                If strCompanyName.Length > 30 Then

                    strCompanyName = strCompanyName.Substring(0, 30)

                End If

                EmployerName = objXmlDoc.createElement("EmployerName")
                EmployerNameTEXT = objXmlDoc.createTextNode(strCompanyName)

                EmpPAYERef = objXmlDoc.createElement("EmpPAYERef")
                EmpPAYERefText = objXmlDoc.createTextNode(objRow("strTaxDistrict") & "/" & objRow("strTaxRef"))

                EmployerRefNum = objXmlDoc.createElement("EmployerRefNum")
                EmployerRefNumTEXT = objXmlDoc.createTextNode(objRow("strCMECReference"))

                payfrom = objXmlDoc.createElement("PaymentFromDte")
                ' Dates are written as year/month/day with slashes, for example "2024/04/06".
                payfromTEXT = objXmlDoc.createTextNode(Format(objRow("dtmStartDate"), "yyyy/MM/dd"))

                payto = objXmlDoc.createElement("PaymentToDte")
                PaytoText = objXmlDoc.createTextNode(Format(objRow("dtmEndDate"), "yyyy/MM/dd"))

                TotalAmountPaid = objXmlDoc.createElement("TotalAmountPaid")
                TotalAmountPaidTEXT = objXmlDoc.createTextNode(CStr(dblAmount))

                ' The root is attached before its children are added; each element is given its
                ' text node and then appended, so children appear in the order they are appended
                ' here.
                objXmlDoc.appendChild(objRoot)

                objRoot.appendChild(CompanyLevelInfo)
                EmployerName.appendChild(EmployerNameTEXT)
                CompanyLevelInfo.appendChild(EmployerName)
                EmpPAYERef.appendChild(EmpPAYERefText)
                CompanyLevelInfo.appendChild(EmpPAYERef)
                EmployerRefNum.appendChild(EmployerRefNumTEXT)
                CompanyLevelInfo.appendChild(EmployerRefNum)
                payfrom.appendChild(payfromTEXT)
                CompanyLevelInfo.appendChild(payfrom)
                payto.appendChild(PaytoText)
                CompanyLevelInfo.appendChild(payto)
                TotalAmountPaid.appendChild(TotalAmountPaidTEXT)
                CompanyLevelInfo.appendChild(TotalAmountPaid)
            End If 'end of creation of root and level 1 elements


            ' Runs for every row, including the first, so the first row also gives the first
            ' employee element.
            elIDOM = objXmlDoc.createElement("EmployeeLevelInformation")

            strForeNames = objRow("strForenames")
            ' Forenames, surname and employee reference are each cut to 35 characters; NINO,
            ' amounts and reason are written at their full length.
            If strForeNames.Length > 35 Then
                strForeNames = strForeNames.Substring(0, 35)
            End If
            Forename = objXmlDoc.createElement("Forename")
            ForenameText = objXmlDoc.createTextNode(strForeNames)

            strSurname = objRow("strSurname")

            If strSurname.Length > 35 Then
                strSurname = strSurname.Substring(0, 35)
            End If
            Surname = objXmlDoc.createElement("Surname")
            SurnameText = objXmlDoc.createTextNode(strSurname)

            NINumber = objXmlDoc.createElement("NINO")
            NINumberText = objXmlDoc.createTextNode(objRow("strNINumber"))

            strEorno = objRow("strAEOReferenceNumber")
            If strEorno.Length > 35 Then
                strEorno = strEorno.Substring(0, 35)

            End If
            EmployeeRefNum = objXmlDoc.createElement("EmployeeRefNum")
            EmployeeRefNumText = objXmlDoc.createTextNode(strEorno)


            MonthlyAmtDue = objXmlDoc.createElement("MonthlyAmtDue")
            ' The row values are passed as objects and turned into text at run time by late
            ' binding, which Option Strict Off allows.
            MonthlyAmtDueText = objXmlDoc.createTextNode(objRow("dblLoanDeduction"))

            MonthlyAmtPaid = objXmlDoc.createElement("AmountPaid")
            MonthlyAmtPaidText = objXmlDoc.createTextNode(objRow("dblAmount"))


            Reason = objXmlDoc.createElement("Reason")
            ReasonTEXT = objXmlDoc.createTextNode(objRow("strReason"))

            objRoot.appendChild(elIDOM)

            Forename.appendChild(ForenameText)
            elIDOM.appendChild(Forename)

            Surname.appendChild(SurnameText)
            elIDOM.appendChild(Surname)

            NINumber.appendChild(NINumberText)
            elIDOM.appendChild(NINumber)

            EmployeeRefNum.appendChild(EmployeeRefNumText)
            elIDOM.appendChild(EmployeeRefNum)

            MonthlyAmtDue.appendChild(MonthlyAmtDueText)
            elIDOM.appendChild(MonthlyAmtDue)

            MonthlyAmtPaid.appendChild(MonthlyAmtPaidText)
            elIDOM.appendChild(MonthlyAmtPaid)

            Reason.appendChild(ReasonTEXT)
            elIDOM.appendChild(Reason)

            lngCount += 1

            objProgress.prgProgress.Value = lngCount
            ' Lets the progress form repaint during the loop; other queued UI events can also run
            ' here.
            Application.DoEvents()


        Next

        Dim strfinal As String
        ' Nothing here means the table had no rows, because the document is created on the first
        ' row.
        If objXmlDoc Is Nothing Then
            objProgress.Close()
            objProgress = Nothing
            DisplayInformationMessage("DEO export file not created.")
            Exit Function
        End If
        ' The xml property gives the whole document as a string, which is written to the path
        ' chosen on the first row.
        strfinal = objXmlDoc.xml

        sw = New StreamWriter(gobjGlobalData.CurrentConfiguration.CMECExportPath + "\" + strfile)
        sw.WriteLine(strfinal)
        sw.Close()

        ' The dataset is disposed after a file is written, so a second export from this form works
        ' on a disposed dataset.
        dsDatset.Dispose()

        objProgress.Dispose()
        objProgress.Close()
        objProgress = Nothing


        DisplayInformationMessage("DEO export file created.")

Justabutton:

        Exit Function

' Closes the progress form, if one was created, before raising again, so the window does not stay
' open after a failure.
BuildSchemeExportErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDEOExport.BuildXML"
            End If
            If Not objProgress Is Nothing Then objProgress.Close()
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Writes a CSV with two parts: a company block built from the first row followed by the total
    ''' of all amounts, then a column header line and one line for each row.
    ''' </summary>
    Private Function BuildCSV() As Boolean
        '**********************************************************************
        '* Procedure: BuildCSV
        '* Purpose  : Builds the CSV export file
        '**********************************************************************
        '* Change history:
        '* Date       Person    Comments
        '* 20/12/00   xxxx      Form Created?
        '* 17/05/06   SYS6271 Reporting Framework Tool.
        '**********************************************************************
        Dim dblAmount As Double
        Dim objRow As DataRow
        Dim objTable As DataTable
        ' MsgBox returns a MsgBoxResult, which is stored here as a number and compared with
        ' MsgBoxResult.Yes.
        Dim lngans As Long
        Dim objProgress As frmProgress
        Dim strCompanyName As String
        Dim lngCount As Integer
        Dim strfile As String = ""
        Dim strHeader As String = ""
        Dim strCmec As String = ""

        Dim strEmpResult As String = ""

        On Error GoTo BuildSchemeExportErr

        Dim strLine As String
        strEmpResult = ""

        objTable = dsDatset.Tables(0)
        objProgress = New frmProgress

        'size of progressbar
        With objProgress.prgProgress
            .Minimum = 0
            .Maximum = objTable.Rows.Count
            .Value = 0
            .Visible = True
        End With

        objProgress.lblInfo.Text = "Building DEO csv export file"

        objProgress.Show()

        For Each objRow In objTable.Rows

            If strfile.Length = 0 Then

                ' Same naming as BuildXML but with a .csv extension, built from the first row.
                strfile = "1718 " & objRow("lngTaxWM") & " " & objRow("strPayFrequency") & " " & objRow("strCMECReference") & ".csv"
                If Not Directory.Exists(gobjGlobalData.CurrentConfiguration.CMECExportPath) Then

                    Directory.CreateDirectory(gobjGlobalData.CurrentConfiguration.CMECExportPath)
                End If
                If File.Exists(gobjGlobalData.CurrentConfiguration.CMECExportPath + "\" + strfile) Then

                    lngans = MsgBox("File already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                    If lngans = MsgBoxResult.Yes Then
                        File.Delete(gobjGlobalData.CurrentConfiguration.CMECExportPath + "\" + strfile)
                    Else

                        ' Declining leaves the loop on the first row before any employee line is
                        ' added, so strEmpResult stays empty and the "not created" branch below
                        ' runs.
                        Exit For

                    End If

                Else

                End If
            End If
            ' Built only once, from the first row. The Total column is still missing here and is
            ' added when the file is written.
            If strHeader.Length = 0 Then

                strHeader = "Comp,PAYE,ERN,Payfrom,Payto,Total" & vbCrLf
                ' Values are joined with commas exactly as they come from the row, and dates use
                ' the default text form of the value, not the fixed format used for XML.
                strHeader = strHeader & objRow("strCompanyName") & "," & objRow("strTaxDistrict") & "/" & _
                    objRow("strTaxRef") & "," & objRow("strCMECReference") & "," & _
                objRow("dtmStartDate") & "," & objRow("dtmEndDate")

                strCmec = "Firstname,Surname,NI,PIDNST,AmountDue,ActualAmount,Reason1" & vbCrLf

            End If

            ' One line for each row, in the same column order as the header in strCmec.
            strEmpResult = strEmpResult & objRow("strForenames") & "," & objRow("strSurname") & "," & objRow("strNINumber") & _
                    "," & objRow("strAEOReferenceNumber") & "," & objRow("dblLoanDeduction") & "," & objRow("dblAmount") & "," & objRow("strReason") & vbCrLf

            ' Unlike BuildXML, the total is summed in the same loop, because the header is only
            ' put together after the loop ends.
            dblAmount = dblAmount + objRow("dblAmount")

            lngCount += 1

            objProgress.prgProgress.Value = lngCount
            Application.DoEvents()


        Next

        ' Empty means either no rows or a refused overwrite; in both cases no file is written.
        If strEmpResult.Length > 0 Then
            ' The file becomes the company block, then "," and the total, then a new line, then
            ' the column header and the employee lines. Append is True, but any earlier file with
            ' this name was deleted above.
            My.Computer.FileSystem.WriteAllText(gobjGlobalData.CurrentConfiguration.CMECExportPath & "\" & strfile, strHeader & "," & CStr(dblAmount) _
            & vbCrLf & strCmec _
          & strEmpResult, True)

            ' Disposed only when a file was written, as in BuildXML.
            dsDatset.Dispose()

            objProgress.Dispose()
            objProgress.Close()
            objProgress = Nothing


            DisplayInformationMessage("DEO export " & "file created.")


        Else
            objProgress.Close()
            objProgress = Nothing
            DisplayInformationMessage("DEO export file not created.")

        End If


Justabutton:

        Exit Function

' Same clean-up as BuildXML: the progress form is closed and the error is raised again to
' cmdCreateFile_Click.
BuildSchemeExportErr:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDEOExport.BuildCSV"
            End If
            If Not objProgress Is Nothing Then objProgress.Close()
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Class
