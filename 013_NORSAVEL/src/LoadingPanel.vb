Imports NORMEVEX, BRASAVEL

''' <summary>
''' Shows one of four views in the same area: loading status, error, warning or information. They
''' are picked by processComplete, processFailed and processMessages.
''' </summary>
Public Class LoadingPanel

    ' Retrieve the original width of the control when development was carried out at 500,290
    Private fltUserControlStartWidth As Single = 500
    ' Original font sizes of the controls when development was carried out at 500,290
    Private fltMessage1StartSize As Single
    Private fltMessage2StartSize As Single
    Private fltMessage3StartSize As Single
    Private fltErrorMessageStartSize As Single
    ' Retrieve the height of the control when development was carried out, being the lowest amount in height the picture image would sit in this control
    Private intImageHeightThreshold As Integer = 140

    ' Stores visibility of message status panel on load
    Private m_MessagePanelVisible As Boolean
    ' Stores 1st message to display
    Private m_Message1 As String
    ' Stores 2nd message to display
    Private m_Message2 As String
    ' Stores 3rd message to display
    Private m_Message3 As String

    ' Stores visibility of error panel on load
    Private m_ErrorPanelVisible As Boolean
    ' Stores error message to display within error panel
    Private m_ErrorMessage As String
    ' Stores list of business logic layer messages which may occur when ultimately displaying the error panel
    Private m_ErrorList As List(Of clsBLLMessage)
    Private m_ErrorFormTitle As String

    Public Sub New()
        ' Design
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only the properties are stored here, and the labels are filled when the control loads.
    ''' </summary>
    Public Sub New(ByVal strMessage1 As String, ByVal strMessage2 As String, ByVal strMessage3 As String)

        ' Invoke the default constructor initialise the UserControl components
        Call Me.New()
        ' Show the message panel
        MessagePanelVisible = True
        ' Hide the error panel
        ErrorPanelVisible = False
        ' Store the 1st message to display in the User Control
        Message1 = strMessage1
        ' Store the 2nd message to display in the User Control
        Message2 = strMessage2
        ' Store the 3rd message to display in the User Control
        Message3 = strMessage3

    End Sub

#Region "Properties"
    Public Property MessagePanelVisible() As Boolean
        Get
            MessagePanelVisible = m_MessagePanelVisible
        End Get
        Set(ByVal value As Boolean)
            m_MessagePanelVisible = value
        End Set
    End Property
    Public Property Message1() As String
        Get
            Message1 = m_Message1
        End Get
        Set(ByVal Value As String)
            m_Message1 = Value
        End Set
    End Property
    Public Property Message2() As String
        Get
            Message2 = m_Message2
        End Get
        Set(ByVal Value As String)
            m_Message2 = Value
        End Set
    End Property
    Public Property Message3() As String
        Get
            Message3 = m_Message3
        End Get
        Set(ByVal Value As String)
            m_Message3 = Value
        End Set
    End Property
    Public Property ErrorPanelVisible() As Boolean
        Get
            ErrorPanelVisible = m_ErrorPanelVisible
        End Get
        Set(ByVal value As Boolean)
            m_ErrorPanelVisible = value
        End Set
    End Property
    Public Property ErrorMessage() As String
        Get
            ErrorMessage = m_ErrorMessage
        End Get
        Set(ByVal value As String)
            m_ErrorMessage = value
        End Set
    End Property
    Public Property ErrorList() As List(Of clsBLLMessage)
        Get
            ErrorList = m_ErrorList
        End Get
        Set(ByVal value As List(Of clsBLLMessage))
            m_ErrorList = value
        End Set
    End Property
    Public Property ErrorFormTitle() As String
        Get
            ErrorFormTitle = m_ErrorFormTitle
        End Get
        Set(ByVal value As String)
            m_ErrorFormTitle = value
        End Set
    End Property

#End Region

    Private Sub LoadingPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Apply design (to be preceded with design commmands)
        Dim designClass As Design.clsDesign = New Design.clsDesign
        ' Design is applied before the font sizes are captured, so the scaling starts from the
        ' styled sizes.
        designClass.SetFormDesign(Me)
        ' Populate form controls
        populateControls()
        ' Resize controls
        resizeControls()

    End Sub

    ''' <summary>
    ''' Must run before resizeControls, which scales from the start sizes captured here. Left at 0,
    ''' every scaled size would be 0, and New Font rejects a size of 0 with an ArgumentException.
    ''' </summary>
    Private Sub populateControls()
        ' Show message status panel is required
        pnlStatus.Visible = MessagePanelVisible
        ' Show error panel is required
        pnlError.Visible = ErrorPanelVisible
        ' Populate UserControl with supplied 1st message
        lblMessage1.Text = Message1
        ' Populate UserControl with supplied 2nd message
        lblMessage2.Text = Message2
        ' Populate UserControl with supplied 3rd message
        lblMessage3.Text = Message3
        ' Store the font size of the 1st supplied message
        fltMessage1StartSize = lblMessage1.Font.Size
        ' Store the font size of the 2nd supplied message
        fltMessage2StartSize = lblMessage2.Font.Size
        ' Store the font size of the 3rd supplied message
        fltMessage3StartSize = lblMessage3.Font.Size
        ' Store the font size of the error message
        fltErrorMessageStartSize = lblErrorMessage.Font.Size

    End Sub

    Private Sub resizeControls()
        ' Control resizing carried out at original size of 500 x 290
        ' If UserControl is to be resized to less than 500 width, messages font sizes should also retain to need to be resized to less than the original sizes
        If Me.Width < fltUserControlStartWidth Then
            ' Only width is compared, and fonts only ever shrink. For example, a width of 400
            ' gives 400 / 500 = 0.8, so the 17pt first message becomes 13.6pt.
            Dim fltRatio As Single = getRatio(fltUserControlStartWidth, Me.Width)
            ' Fonts are rebuilt in Segoe UI at regular style, so any style set on the labels is
            ' not carried over.
            Dim fntFamily As FontFamily = New FontFamily("Segoe UI")
            ' Adjust font size of 1st control items by found ratio
            lblMessage1.Font = New Font(fntFamily, (fltRatio * fltMessage1StartSize))
            ' Adjust font size of 2nd control items by found ratio
            lblMessage2.Font = New Font(fntFamily, (fltRatio * fltMessage2StartSize))
            ' Adjust font size of 3rd control items by found ratio
            lblMessage3.Font = New Font(fntFamily, (fltRatio * fltMessage3StartSize))
            ' Adjust font size of error message by found ratio
            lblErrorMessage.Font = New Font(fntFamily, (fltRatio * fltErrorMessageStartSize))
        End If

        ' If image height available within UserControl is less than the original amount the image sits within at it's original size. The image shall not resize and high decline in quality.
        If lblImage.Height < intImageHeightThreshold Then lblImage.Image = My.Resources.AnimatedLoadingPurple_50x50

    End Sub

    ''' <summary>
    ''' This is current over original, so 250 of 500 gives 0.5.
    ''' </summary>
    Private Function getRatio(ByVal fltOriginal As Single, ByVal fltCurrent As Single) As Single
        ' Calculates the ratio to adjust the font size of the control by
        Return fltCurrent / fltOriginal
    End Function

    ''' <summary>
    ''' Pushes the stored properties back onto the labels and the two panels. Warning and
    ''' information panels have no stored visibility and are untouched.
    ''' </summary>
    Public Sub refreshControls()
        ' Show message status panel is required
        pnlStatus.Visible = MessagePanelVisible
        ' Show error panel is required
        pnlError.Visible = ErrorPanelVisible
        ' Populate UserControl with supplied 1st message
        lblMessage1.Text = Message1
        ' Populate UserControl with supplied 2nd message
        lblMessage2.Text = Message2
        ' Populate UserControl with supplied 3rd message
        lblMessage3.Text = Message3
        ' Populate UserControl with supplied error message
        lblErrorMessage.Text = ErrorMessage
    End Sub

    ''' <summary>
    ''' Process is complete, show success tick with supplied 1st, 2nd and 3rd messages
    ''' </summary>
    ''' <param name="strMessage1">1st message to display</param>
    ''' <param name="strMessage2">2nd message to display</param>
    ''' <param name="strMessage3">3rd message to display</param>
    Public Sub processComplete(ByVal strMessage1 As String, ByVal strMessage2 As String, ByVal strMessage3 As String)

        ' Only the image and the three messages change here, and panel visibility is left as it
        ' is. The large image is set first and replaced only when the label is too short for it.
        lblImage.Image = My.Resources.SuccessTickPurple_117x117
        Message1 = strMessage1
        lblMessage1.Text = Message1
        Message2 = strMessage2
        lblMessage2.Text = Message2
        Message3 = strMessage3
        lblMessage3.Text = Message3
        ' If image height available within UserControl is less than the original amount the image sits within at it's original size. The image shall not resize and high decline in quality.
        If lblImage.Height < intImageHeightThreshold Then lblImage.Image = My.Resources.SuccessTickPurple_50x50

    End Sub

    ''' <summary>
    ''' Process has failed, show failure tick with supplied error message
    ''' </summary>
    ''' <param name="strErrorMessage">Error message to display</param>
    Public Sub processFailed(ByVal strErrorMessage As String)

        ' Show error panel
        pnlError.Visible = True
        ' The property is set along with the panel, so a later refreshControls keeps the failure
        ' view rather than restoring the status panel.
        ErrorPanelVisible = True
        ' Hide message status panel 
        pnlStatus.Visible = False
        MessagePanelVisible = False
        lblImage.Image = My.Resources.FailureTickPurple_117x117
        lblErrorMessage.Text = strErrorMessage
        ErrorMessage = strErrorMessage
        ' If image height available within UserControl is less than the original amount the image sits within at it's original size. The image shall not resize and high decline in quality.
        If lblImage.Height < intImageHeightThreshold Then lblImage.Image = My.Resources.FailureTickPurple_50x50

    End Sub

    ''' <summary>
    ''' Only the controls change here, and MessagePanelVisible and ErrorPanelVisible keep their
    ''' values. A later refreshControls shows whatever panels those properties name.
    ''' </summary>
    Private Sub DisplayErrorPanel(ByVal strMessageTitle As String)
        m_ErrorFormTitle = "Errors"
        lblErrorMessage.Text = strMessageTitle
        ' The four result panels overlap at almost the same location, so the chosen one is brought
        ' to the front as well as made visible.
        pnlError.BringToFront()
        pnlError.Visible = True
        pnlInformation.Visible = False
        pnlStatus.Visible = False
        pnlWarning.Visible = False
        lblImage.Image = My.Resources.FailureTickPurple_117x117
        ' If image height available within UserControl is less than the original amount the image sits within at it's original size. The image shall not resize and high decline in quality.
        If lblImage.Height < intImageHeightThreshold Then lblImage.Image = My.Resources.FailureTickPurple_50x50
    End Sub

    Private Sub DisplayWarningPanel(ByVal strMessageTitle As String)
        m_ErrorFormTitle = "Operation completed successfully with warnings"
        lblWarning.Text = strMessageTitle
        pnlWarning.BringToFront()
        pnlError.Visible = False
        pnlInformation.Visible = False
        pnlStatus.Visible = False
        pnlWarning.Visible = True
        lblImage.Image = My.Resources.Warning_117x117
        ' If image height available within UserControl is less than the original amount the image sits within at it's original size. The image shall not resize and high decline in quality.
        If lblImage.Height < intImageHeightThreshold Then lblImage.Image = My.Resources.Warning_50x50
    End Sub

    Private Sub DisplayInformationPanel(ByVal strMessageTitle As String)
        m_ErrorFormTitle = "Operation completed successfully with additional information"
        lblInformation.Text = strMessageTitle
        pnlInformation.BringToFront()
        pnlError.Visible = False
        pnlInformation.Visible = True
        pnlStatus.Visible = False
        pnlWarning.Visible = False
        lblImage.Image = My.Resources.SuccessTickBlue_117x117
        ' If image height available within UserControl is less than the original amount the image sits within at it's original size. The image shall not resize and high decline in quality.
        If lblImage.Height < intImageHeightThreshold Then lblImage.Image = My.Resources.SuccessTickBlue_50x50
    End Sub

    ''' <summary>
    ''' ErrorList must be assigned first, because Where on Nothing throws ArgumentNullException.
    ''' Precedence runs Error or Critical, then Warning, then Information. A list with none of
    ''' these, including an empty list, falls through to processComplete, with the title as the
    ''' first message and the other two blank.
    ''' </summary>
    Public Sub processMessages(ByVal strMessageTitle As String)
        ' Procedure to handle various ErrorType messages within ErrorList
        Dim intErrorCount As Integer = m_ErrorList.Where(Function(objMessage) objMessage.MessageType = clsEnum.enmMessageType.Error).Count()
        ' Each count enumerates the whole list again.
        Dim intWarningCount As Integer = m_ErrorList.Where(Function(objMessage) objMessage.MessageType = clsEnum.enmMessageType.Warning).Count()
        Dim intInformationCount As Integer = m_ErrorList.Where(Function(objMessage) objMessage.MessageType = clsEnum.enmMessageType.Information).Count()
        Dim intExceptionCount As Integer = m_ErrorList.Where(Function(objMessage) objMessage.MessageType = clsEnum.enmMessageType.Critical).Count()
        ' If errors appear or an exception occurs, display error panel
        If intErrorCount > 0 Then DisplayErrorPanel(strMessageTitle) Else If intExceptionCount > 0 Then DisplayErrorPanel(strMessageTitle) Else If intWarningCount > 0 Then DisplayWarningPanel(strMessageTitle) Else If intInformationCount > 0 Then DisplayInformationPanel(strMessageTitle) Else processComplete(strMessageTitle, "", "")
    End Sub


    Private Sub btnViewErrors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewErrors.Click
        ' All three view buttons open the same dialog over the same message list.
        DisplayErrorsForm()
    End Sub

    Private Sub btnWarning_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWarning.Click
        DisplayErrorsForm()
    End Sub

    Private Sub btnInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInformation.Click
        DisplayErrorsForm()
    End Sub

    ''' <summary>
    ''' The dialog title comes from whichever Display*Panel ran last, and is Nothing if none has
    ''' run. Any exception while building or showing the dialog is passed to gobjMessage rather than
    ''' raised to the button handler.
    ''' </summary>
    Private Sub DisplayErrorsForm()
        Dim frmDisplayError As frmDisplayErrors = Nothing
        Try
            ' Create error form
            frmDisplayError = New frmDisplayErrors
            With frmDisplayError
                ' Enable exporting within error form
                .blnAllowExporting = True
                ' Enable printing within error form
                .blnAllowPrinting = True
                ' Retrieve list of business logic layer messages which may have errors, warnings or exceptions
                .BLLMessages = m_ErrorList
                ' Set the form title of error form
                .strFormTitle = m_ErrorFormTitle
                ' The dialog is modal, so this blocks until the user closes it.
                .ShowDialog()
            End With
        Catch thisException As Exception
            gobjMessage.DisplayExceptionError(thisException)
        Finally
            If frmDisplayError IsNot Nothing Then frmDisplayError.Dispose()
        End Try
    End Sub

End Class
