<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainModern
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainModern))
        Me.pnlPostsNavNotices = New System.Windows.Forms.Panel
        Me.pnlStart = New System.Windows.Forms.Panel
        Me.pnlStartNotifications = New System.Windows.Forms.Panel
        Me.lblNotification = New System.Windows.Forms.Label
        Me.lblNotificationDetail = New System.Windows.Forms.Label
        Me.pnlNotificationMenu = New System.Windows.Forms.Panel
        Me.panel8 = New System.Windows.Forms.Panel
        Me.label10 = New System.Windows.Forms.Label
        Me.label13 = New System.Windows.Forms.Label
        Me.label14 = New System.Windows.Forms.Label
        Me.pnlNotificationTitle = New System.Windows.Forms.Panel
        Me.pnlStartArticles = New System.Windows.Forms.Panel
        Me.lblPostTitle = New System.Windows.Forms.Label
        Me.lblPostAuthorDate = New System.Windows.Forms.Label
        Me.lblPostIntro = New System.Windows.Forms.Label
        Me.pnlArticleMenu = New System.Windows.Forms.Panel
        Me.pnlPostNavNewFeaturesActive = New System.Windows.Forms.Panel
        Me.pnlPostNavTALMEVIKNewsActive = New System.Windows.Forms.Panel
        Me.lblPostNavNotices = New System.Windows.Forms.Label
        Me.lblPostNavNewFeatures = New System.Windows.Forms.Label
        Me.lblPostNavTalmevikNews = New System.Windows.Forms.Label
        Me.pnlArticleTitle = New System.Windows.Forms.Panel
        Me.label8 = New System.Windows.Forms.Label
        Me.pnlStartDashboards = New System.Windows.Forms.Panel
        Me.label16 = New System.Windows.Forms.Label
        Me.pnlStartVersionCheck = New System.Windows.Forms.Panel
        Me.lblVRVersion = New System.Windows.Forms.Label
        Me.lblVRInfo = New System.Windows.Forms.Label
        Me.pnlVRBorder = New System.Windows.Forms.Panel
        Me.pictureBox2 = New System.Windows.Forms.PictureBox
        Me.pictureBox3 = New System.Windows.Forms.PictureBox
        Me.pictureBox4 = New System.Windows.Forms.PictureBox
        Me.pbVR = New System.Windows.Forms.PictureBox
        Me.pnlStart.SuspendLayout()
        Me.pnlStartNotifications.SuspendLayout()
        Me.pnlNotificationMenu.SuspendLayout()
        Me.pnlNotificationTitle.SuspendLayout()
        Me.pnlStartArticles.SuspendLayout()
        Me.pnlArticleMenu.SuspendLayout()
        Me.pnlArticleTitle.SuspendLayout()
        Me.pnlStartDashboards.SuspendLayout()
        Me.pnlStartVersionCheck.SuspendLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPostsNavNotices
        '
        Me.pnlPostsNavNotices.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.pnlPostsNavNotices.Location = New System.Drawing.Point(176, 23)
        Me.pnlPostsNavNotices.Name = "pnlPostsNavNotices"
        Me.pnlPostsNavNotices.Size = New System.Drawing.Size(40, 5)
        Me.pnlPostsNavNotices.TabIndex = 101
        '
        'pnlStart
        '
        Me.pnlStart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStart.Controls.Add(Me.pnlStartNotifications)
        Me.pnlStart.Controls.Add(Me.pnlStartArticles)
        Me.pnlStart.Controls.Add(Me.pnlStartDashboards)
        Me.pnlStart.Controls.Add(Me.pnlStartVersionCheck)
        Me.pnlStart.Controls.Add(Me.pnlVRBorder)
        Me.pnlStart.Location = New System.Drawing.Point(20, 12)
        Me.pnlStart.Name = "pnlStart"
        Me.pnlStart.Size = New System.Drawing.Size(1342, 552)
        Me.pnlStart.TabIndex = 96
        Me.pnlStart.Tag = ""
        '
        'pnlStartNotifications
        '
        Me.pnlStartNotifications.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlStartNotifications.BackColor = System.Drawing.Color.White
        Me.pnlStartNotifications.Controls.Add(Me.lblNotification)
        Me.pnlStartNotifications.Controls.Add(Me.lblNotificationDetail)
        Me.pnlStartNotifications.Controls.Add(Me.pnlNotificationMenu)
        Me.pnlStartNotifications.Controls.Add(Me.pnlNotificationTitle)
        Me.pnlStartNotifications.Location = New System.Drawing.Point(3, 143)
        Me.pnlStartNotifications.Name = "pnlStartNotifications"
        Me.pnlStartNotifications.Size = New System.Drawing.Size(583, 388)
        Me.pnlStartNotifications.TabIndex = 94
        '
        'lblNotification
        '
        Me.lblNotification.AutoSize = True
        Me.lblNotification.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotification.Location = New System.Drawing.Point(11, 80)
        Me.lblNotification.Name = "lblNotification"
        Me.lblNotification.Size = New System.Drawing.Size(127, 21)
        Me.lblNotification.TabIndex = 96
        Me.lblNotification.Tag = "h5"
        Me.lblNotification.Text = "RTI FPS Not Sent"
        '
        'lblNotificationDetail
        '
        Me.lblNotificationDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNotificationDetail.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblNotificationDetail.Location = New System.Drawing.Point(12, 101)
        Me.lblNotificationDetail.Name = "lblNotificationDetail"
        Me.lblNotificationDetail.Size = New System.Drawing.Size(556, 36)
        Me.lblNotificationDetail.TabIndex = 99
        Me.lblNotificationDetail.Tag = ""
        Me.lblNotificationDetail.Text = resources.GetString("lblNotificationDetail.Text")
        '
        'pnlNotificationMenu
        '
        Me.pnlNotificationMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.pnlNotificationMenu.Controls.Add(Me.panel8)
        Me.pnlNotificationMenu.Controls.Add(Me.label10)
        Me.pnlNotificationMenu.Controls.Add(Me.label13)
        Me.pnlNotificationMenu.Controls.Add(Me.label14)
        Me.pnlNotificationMenu.Location = New System.Drawing.Point(5, 35)
        Me.pnlNotificationMenu.Name = "pnlNotificationMenu"
        Me.pnlNotificationMenu.Size = New System.Drawing.Size(578, 28)
        Me.pnlNotificationMenu.TabIndex = 97
        '
        'panel8
        '
        Me.panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.panel8.Location = New System.Drawing.Point(10, 23)
        Me.panel8.Name = "panel8"
        Me.panel8.Size = New System.Drawing.Size(87, 5)
        Me.panel8.TabIndex = 99
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.label10.ForeColor = System.Drawing.Color.White
        Me.label10.Location = New System.Drawing.Point(172, 7)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(68, 13)
        Me.label10.TabIndex = 2
        Me.label10.Tag = "nostyle"
        Me.label10.Text = "Information"
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.label13.ForeColor = System.Drawing.Color.White
        Me.label13.Location = New System.Drawing.Point(107, 7)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(57, 13)
        Me.label13.TabIndex = 1
        Me.label13.Tag = "nostyle"
        Me.label13.Text = "Warnings"
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.label14.Location = New System.Drawing.Point(9, 7)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(91, 13)
        Me.label14.TabIndex = 0
        Me.label14.Tag = "nostyle"
        Me.label14.Text = "All Notifications"
        '
        'pnlNotificationTitle
        '
        Me.pnlNotificationTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.pnlNotificationTitle.Controls.Add(Me.pictureBox2)
        Me.pnlNotificationTitle.Location = New System.Drawing.Point(5, 1)
        Me.pnlNotificationTitle.Name = "pnlNotificationTitle"
        Me.pnlNotificationTitle.Size = New System.Drawing.Size(578, 35)
        Me.pnlNotificationTitle.TabIndex = 96
        '
        'pnlStartArticles
        '
        Me.pnlStartArticles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStartArticles.BackColor = System.Drawing.Color.White
        Me.pnlStartArticles.Controls.Add(Me.lblPostTitle)
        Me.pnlStartArticles.Controls.Add(Me.lblPostAuthorDate)
        Me.pnlStartArticles.Controls.Add(Me.lblPostIntro)
        Me.pnlStartArticles.Controls.Add(Me.pnlArticleMenu)
        Me.pnlStartArticles.Controls.Add(Me.pnlArticleTitle)
        Me.pnlStartArticles.Location = New System.Drawing.Point(613, 7)
        Me.pnlStartArticles.Name = "pnlStartArticles"
        Me.pnlStartArticles.Size = New System.Drawing.Size(720, 542)
        Me.pnlStartArticles.TabIndex = 93
        '
        'lblPostTitle
        '
        Me.lblPostTitle.AutoSize = True
        Me.lblPostTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostTitle.Location = New System.Drawing.Point(11, 80)
        Me.lblPostTitle.Name = "lblPostTitle"
        Me.lblPostTitle.Size = New System.Drawing.Size(79, 21)
        Me.lblPostTitle.TabIndex = 96
        Me.lblPostTitle.Tag = "h5"
        Me.lblPostTitle.Text = "[PostTitle]"
        '
        'lblPostAuthorDate
        '
        Me.lblPostAuthorDate.AutoSize = True
        Me.lblPostAuthorDate.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPostAuthorDate.Location = New System.Drawing.Point(12, 104)
        Me.lblPostAuthorDate.Name = "lblPostAuthorDate"
        Me.lblPostAuthorDate.Size = New System.Drawing.Size(100, 15)
        Me.lblPostAuthorDate.TabIndex = 100
        Me.lblPostAuthorDate.Tag = "nostyle"
        Me.lblPostAuthorDate.Text = "[PostAuthorDate]"
        '
        'lblPostIntro
        '
        Me.lblPostIntro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPostIntro.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblPostIntro.Location = New System.Drawing.Point(12, 126)
        Me.lblPostIntro.Name = "lblPostIntro"
        Me.lblPostIntro.Size = New System.Drawing.Size(685, 41)
        Me.lblPostIntro.TabIndex = 98
        Me.lblPostIntro.Tag = ""
        Me.lblPostIntro.Text = "[PostIntro]"
        '
        'pnlArticleMenu
        '
        Me.pnlArticleMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlArticleMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.pnlArticleMenu.Controls.Add(Me.pnlPostsNavNotices)
        Me.pnlArticleMenu.Controls.Add(Me.pnlPostNavNewFeaturesActive)
        Me.pnlArticleMenu.Controls.Add(Me.pnlPostNavTALMEVIKNewsActive)
        Me.pnlArticleMenu.Controls.Add(Me.lblPostNavNotices)
        Me.pnlArticleMenu.Controls.Add(Me.lblPostNavNewFeatures)
        Me.pnlArticleMenu.Controls.Add(Me.lblPostNavTalmevikNews)
        Me.pnlArticleMenu.Location = New System.Drawing.Point(3, 35)
        Me.pnlArticleMenu.Name = "pnlArticleMenu"
        Me.pnlArticleMenu.Size = New System.Drawing.Size(714, 28)
        Me.pnlArticleMenu.TabIndex = 95
        '
        'pnlPostNavNewFeaturesActive
        '
        Me.pnlPostNavNewFeaturesActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.pnlPostNavNewFeaturesActive.Location = New System.Drawing.Point(88, 23)
        Me.pnlPostNavNewFeaturesActive.Name = "pnlPostNavNewFeaturesActive"
        Me.pnlPostNavNewFeaturesActive.Size = New System.Drawing.Size(72, 5)
        Me.pnlPostNavNewFeaturesActive.TabIndex = 100
        '
        'pnlPostNavTALMEVIKNewsActive
        '
        Me.pnlPostNavTALMEVIKNewsActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.pnlPostNavTALMEVIKNewsActive.Location = New System.Drawing.Point(12, 23)
        Me.pnlPostNavTALMEVIKNewsActive.Name = "pnlPostNavTALMEVIKNewsActive"
        Me.pnlPostNavTALMEVIKNewsActive.Size = New System.Drawing.Size(62, 5)
        Me.pnlPostNavTALMEVIKNewsActive.TabIndex = 99
        '
        'lblPostNavNotices
        '
        Me.lblPostNavNotices.AutoSize = True
        Me.lblPostNavNotices.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPostNavNotices.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblPostNavNotices.ForeColor = System.Drawing.Color.White
        Me.lblPostNavNotices.Location = New System.Drawing.Point(173, 7)
        Me.lblPostNavNotices.Name = "lblPostNavNotices"
        Me.lblPostNavNotices.Size = New System.Drawing.Size(45, 13)
        Me.lblPostNavNotices.TabIndex = 2
        Me.lblPostNavNotices.Tag = "nostyle"
        Me.lblPostNavNotices.Text = "Notices"
        '
        'lblPostNavNewFeatures
        '
        Me.lblPostNavNewFeatures.AutoSize = True
        Me.lblPostNavNewFeatures.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPostNavNewFeatures.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblPostNavNewFeatures.ForeColor = System.Drawing.Color.White
        Me.lblPostNavNewFeatures.Location = New System.Drawing.Point(85, 7)
        Me.lblPostNavNewFeatures.Name = "lblPostNavNewFeatures"
        Me.lblPostNavNewFeatures.Size = New System.Drawing.Size(77, 13)
        Me.lblPostNavNewFeatures.TabIndex = 1
        Me.lblPostNavNewFeatures.Tag = "nostyle"
        Me.lblPostNavNewFeatures.Text = "New Features"
        '
        'lblPostNavTalmevikNews
        '
        Me.lblPostNavTalmevikNews.AutoSize = True
        Me.lblPostNavTalmevikNews.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPostNavTalmevikNews.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostNavTalmevikNews.ForeColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lblPostNavTalmevikNews.Location = New System.Drawing.Point(9, 7)
        Me.lblPostNavTalmevikNews.Name = "lblPostNavTalmevikNews"
        Me.lblPostNavTalmevikNews.Size = New System.Drawing.Size(67, 13)
        Me.lblPostNavTalmevikNews.TabIndex = 0
        Me.lblPostNavTalmevikNews.Tag = "nostyle"
        Me.lblPostNavTalmevikNews.Text = "TALMEVIK News"
        '
        'pnlArticleTitle
        '
        Me.pnlArticleTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlArticleTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.pnlArticleTitle.Controls.Add(Me.pictureBox3)
        Me.pnlArticleTitle.Controls.Add(Me.label8)
        Me.pnlArticleTitle.Location = New System.Drawing.Point(3, 1)
        Me.pnlArticleTitle.Name = "pnlArticleTitle"
        Me.pnlArticleTitle.Size = New System.Drawing.Size(714, 35)
        Me.pnlArticleTitle.TabIndex = 94
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.ForeColor = System.Drawing.Color.White
        Me.label8.Location = New System.Drawing.Point(33, 1)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(76, 28)
        Me.label8.TabIndex = 93
        Me.label8.Tag = "nostyle"
        Me.label8.Text = "Articles"
        '
        'pnlStartDashboards
        '
        Me.pnlStartDashboards.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.pnlStartDashboards.Controls.Add(Me.label16)
        Me.pnlStartDashboards.Controls.Add(Me.pictureBox4)
        Me.pnlStartDashboards.Location = New System.Drawing.Point(306, 7)
        Me.pnlStartDashboards.Name = "pnlStartDashboards"
        Me.pnlStartDashboards.Size = New System.Drawing.Size(280, 118)
        Me.pnlStartDashboards.TabIndex = 1
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label16.ForeColor = System.Drawing.Color.White
        Me.label16.Location = New System.Drawing.Point(105, 43)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(162, 28)
        Me.label16.TabIndex = 95
        Me.label16.Tag = "nostyle"
        Me.label16.Text = "View Dashboards"
        '
        'pnlStartVersionCheck
        '
        Me.pnlStartVersionCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnlStartVersionCheck.Controls.Add(Me.pbVR)
        Me.pnlStartVersionCheck.Controls.Add(Me.lblVRVersion)
        Me.pnlStartVersionCheck.Controls.Add(Me.lblVRInfo)
        Me.pnlStartVersionCheck.Location = New System.Drawing.Point(7, 7)
        Me.pnlStartVersionCheck.Name = "pnlStartVersionCheck"
        Me.pnlStartVersionCheck.Size = New System.Drawing.Size(280, 118)
        Me.pnlStartVersionCheck.TabIndex = 0
        '
        'lblVRVersion
        '
        Me.lblVRVersion.AutoSize = True
        Me.lblVRVersion.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVRVersion.ForeColor = System.Drawing.Color.White
        Me.lblVRVersion.Location = New System.Drawing.Point(103, 64)
        Me.lblVRVersion.Name = "lblVRVersion"
        Me.lblVRVersion.Size = New System.Drawing.Size(130, 21)
        Me.lblVRVersion.TabIndex = 92
        Me.lblVRVersion.Tag = "nostyle"
        Me.lblVRVersion.Text = "Version: 19.30.00"
        '
        'lblVRInfo
        '
        Me.lblVRInfo.AutoSize = True
        Me.lblVRInfo.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVRInfo.ForeColor = System.Drawing.Color.White
        Me.lblVRInfo.Location = New System.Drawing.Point(101, 31)
        Me.lblVRInfo.Name = "lblVRInfo"
        Me.lblVRInfo.Size = New System.Drawing.Size(170, 28)
        Me.lblVRInfo.TabIndex = 91
        Me.lblVRInfo.Tag = "nostyle"
        Me.lblVRInfo.Text = "You're up to date!"
        '
        'pnlVRBorder
        '
        Me.pnlVRBorder.BackColor = System.Drawing.Color.Red
        Me.pnlVRBorder.Location = New System.Drawing.Point(6, 6)
        Me.pnlVRBorder.Name = "pnlVRBorder"
        Me.pnlVRBorder.Size = New System.Drawing.Size(282, 120)
        Me.pnlVRBorder.TabIndex = 95
        '
        'pictureBox2
        '
        Me.pictureBox2.Image = CType(resources.GetObject("pictureBox2.Image"), System.Drawing.Image)
        Me.pictureBox2.Location = New System.Drawing.Point(12, 5)
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.Size = New System.Drawing.Size(25, 25)
        Me.pictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureBox2.TabIndex = 95
        Me.pictureBox2.TabStop = False
        '
        'pictureBox3
        '
        Me.pictureBox3.Image = CType(resources.GetObject("pictureBox3.Image"), System.Drawing.Image)
        Me.pictureBox3.Location = New System.Drawing.Point(12, 5)
        Me.pictureBox3.Name = "pictureBox3"
        Me.pictureBox3.Size = New System.Drawing.Size(25, 25)
        Me.pictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureBox3.TabIndex = 95
        Me.pictureBox3.TabStop = False
        '
        'pictureBox4
        '
        Me.pictureBox4.Image = My.Resources.Resources.piechart_white_84x84
        Me.pictureBox4.Location = New System.Drawing.Point(17, 17)
        Me.pictureBox4.Name = "pictureBox4"
        Me.pictureBox4.Size = New System.Drawing.Size(86, 89)
        Me.pictureBox4.TabIndex = 94
        Me.pictureBox4.TabStop = False
        '
        'pbVR
        '
        Me.pbVR.Image = My.Resources.Resources.SuccessTickWhite_117x117
        Me.pbVR.Location = New System.Drawing.Point(11, 17)
        Me.pbVR.Name = "pbVR"
        Me.pbVR.Size = New System.Drawing.Size(84, 84)
        Me.pbVR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbVR.TabIndex = 93
        Me.pbVR.TabStop = False
        '
        'frmMainModern
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1374, 707)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainModern"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "frmMainModern"
        Me.pnlStart.ResumeLayout(False)
        Me.pnlStartNotifications.ResumeLayout(False)
        Me.pnlStartNotifications.PerformLayout()
        Me.pnlNotificationMenu.ResumeLayout(False)
        Me.pnlNotificationMenu.PerformLayout()
        Me.pnlNotificationTitle.ResumeLayout(False)
        Me.pnlStartArticles.ResumeLayout(False)
        Me.pnlStartArticles.PerformLayout()
        Me.pnlArticleMenu.ResumeLayout(False)
        Me.pnlArticleMenu.PerformLayout()
        Me.pnlArticleTitle.ResumeLayout(False)
        Me.pnlArticleTitle.PerformLayout()
        Me.pnlStartDashboards.ResumeLayout(False)
        Me.pnlStartDashboards.PerformLayout()
        Me.pnlStartVersionCheck.ResumeLayout(False)
        Me.pnlStartVersionCheck.PerformLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlPostsNavNotices As System.Windows.Forms.Panel
    Private WithEvents pnlStart As System.Windows.Forms.Panel
    Private WithEvents pnlStartNotifications As System.Windows.Forms.Panel
    Friend WithEvents lblNotification As System.Windows.Forms.Label
    Friend WithEvents lblNotificationDetail As System.Windows.Forms.Label
    Private WithEvents pnlNotificationMenu As System.Windows.Forms.Panel
    Private WithEvents panel8 As System.Windows.Forms.Panel
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents label13 As System.Windows.Forms.Label
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents pnlNotificationTitle As System.Windows.Forms.Panel
    Private WithEvents pictureBox2 As System.Windows.Forms.PictureBox
    Private WithEvents pnlStartArticles As System.Windows.Forms.Panel
    Friend WithEvents lblPostTitle As System.Windows.Forms.Label
    Friend WithEvents lblPostAuthorDate As System.Windows.Forms.Label
    Friend WithEvents lblPostIntro As System.Windows.Forms.Label
    Private WithEvents pnlArticleMenu As System.Windows.Forms.Panel
    Private WithEvents pnlPostNavNewFeaturesActive As System.Windows.Forms.Panel
    Private WithEvents pnlPostNavTALMEVIKNewsActive As System.Windows.Forms.Panel
    Private WithEvents lblPostNavNotices As System.Windows.Forms.Label
    Private WithEvents lblPostNavNewFeatures As System.Windows.Forms.Label
    Private WithEvents lblPostNavTalmevikNews As System.Windows.Forms.Label
    Private WithEvents pnlArticleTitle As System.Windows.Forms.Panel
    Private WithEvents pictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents pnlStartDashboards As System.Windows.Forms.Panel
    Friend WithEvents label16 As System.Windows.Forms.Label
    Private WithEvents pictureBox4 As System.Windows.Forms.PictureBox
    Private WithEvents pnlStartVersionCheck As System.Windows.Forms.Panel
    Private WithEvents pbVR As System.Windows.Forms.PictureBox
    Friend WithEvents lblVRVersion As System.Windows.Forms.Label
    Friend WithEvents lblVRInfo As System.Windows.Forms.Label
    Private WithEvents pnlVRBorder As System.Windows.Forms.Panel
End Class
