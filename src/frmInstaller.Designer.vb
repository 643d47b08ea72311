Partial Class frmInstaller
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblDescTitle As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lnkProxySettings As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlDescription As System.Windows.Forms.Panel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents pnlLinks As System.Windows.Forms.Panel
    Friend WithEvents lnkItem0 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnk5 As System.Windows.Forms.LinkLabel
    Friend WithEvents pic0 As System.Windows.Forms.PictureBox
    Friend WithEvents lnk4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk0 As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlSecondaryBackground As System.Windows.Forms.Panel
    Friend WithEvents lnkItem1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDocTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pnl0 As System.Windows.Forms.Panel
    Friend WithEvents pnl3 As System.Windows.Forms.Panel
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkItem3 As System.Windows.Forms.LinkLabel
    Friend WithEvents pnl2 As System.Windows.Forms.Panel
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkItem2 As System.Windows.Forms.LinkLabel
    Friend WithEvents pnl1 As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInstaller))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.pnlSecondaryBackground = New System.Windows.Forms.Panel
        Me.pnlDescription = New System.Windows.Forms.Panel
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblDescTitle = New System.Windows.Forms.Label
        Me.pnlLinks = New System.Windows.Forms.Panel
        Me.lblDocTitle = New System.Windows.Forms.Label
        Me.lnk5 = New System.Windows.Forms.LinkLabel
        Me.lnk4 = New System.Windows.Forms.LinkLabel
        Me.lnk3 = New System.Windows.Forms.LinkLabel
        Me.lnk2 = New System.Windows.Forms.LinkLabel
        Me.lnk1 = New System.Windows.Forms.LinkLabel
        Me.lnk0 = New System.Windows.Forms.LinkLabel
        Me.lnkProxySettings = New System.Windows.Forms.LinkLabel
        Me.pnl3 = New System.Windows.Forms.Panel
        Me.pic3 = New System.Windows.Forms.PictureBox
        Me.lnkItem3 = New System.Windows.Forms.LinkLabel
        Me.pnl2 = New System.Windows.Forms.Panel
        Me.pic2 = New System.Windows.Forms.PictureBox
        Me.lnkItem2 = New System.Windows.Forms.LinkLabel
        Me.pnl1 = New System.Windows.Forms.Panel
        Me.pic1 = New System.Windows.Forms.PictureBox
        Me.lnkItem1 = New System.Windows.Forms.LinkLabel
        Me.pnl0 = New System.Windows.Forms.Panel
        Me.pic0 = New System.Windows.Forms.PictureBox
        Me.lnkItem0 = New System.Windows.Forms.LinkLabel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlTop.SuspendLayout()
        Me.pnlSecondaryBackground.SuspendLayout()
        Me.pnlDescription.SuspendLayout()
        Me.pnlLinks.SuspendLayout()
        Me.pnl3.SuspendLayout()
        Me.pnl2.SuspendLayout()
        Me.pnl1.SuspendLayout()
        Me.pnl0.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Controls.Add(Me.PictureBox1)
        Me.pnlTop.Location = New System.Drawing.Point(-1, -2)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(800, 72)
        Me.pnlTop.TabIndex = 9
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(656, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 56)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(-128, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        '
        'pnlSecondaryBackground
        '
        Me.pnlSecondaryBackground.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlSecondaryBackground.Controls.Add(Me.Label1)
        Me.pnlSecondaryBackground.Controls.Add(Me.pnlDescription)
        Me.pnlSecondaryBackground.Controls.Add(Me.pnlLinks)
        Me.pnlSecondaryBackground.Controls.Add(Me.lnkProxySettings)
        Me.pnlSecondaryBackground.Controls.Add(Me.pnl3)
        Me.pnlSecondaryBackground.Controls.Add(Me.pnl2)
        Me.pnlSecondaryBackground.Controls.Add(Me.pnl1)
        Me.pnlSecondaryBackground.Controls.Add(Me.pnl0)
        Me.pnlSecondaryBackground.Location = New System.Drawing.Point(8, 80)
        Me.pnlSecondaryBackground.Name = "pnlSecondaryBackground"
        Me.pnlSecondaryBackground.Size = New System.Drawing.Size(704, 352)
        Me.pnlSecondaryBackground.TabIndex = 21
        '
        'pnlDescription
        '
        Me.pnlDescription.BackColor = System.Drawing.Color.White
        Me.pnlDescription.Controls.Add(Me.lblDescription)
        Me.pnlDescription.Controls.Add(Me.lblDescTitle)
        Me.pnlDescription.Location = New System.Drawing.Point(464, 176)
        Me.pnlDescription.Name = "pnlDescription"
        Me.pnlDescription.Size = New System.Drawing.Size(224, 144)
        Me.pnlDescription.TabIndex = 24
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(8, 28)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(208, 116)
        Me.lblDescription.TabIndex = 27
        '
        'lblDescTitle
        '
        Me.lblDescTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblDescTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescTitle.Location = New System.Drawing.Point(-4, 0)
        Me.lblDescTitle.Name = "lblDescTitle"
        Me.lblDescTitle.Size = New System.Drawing.Size(230, 24)
        Me.lblDescTitle.TabIndex = 26
        Me.lblDescTitle.Text = "Description"
        Me.lblDescTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLinks
        '
        Me.pnlLinks.BackColor = System.Drawing.Color.White
        Me.pnlLinks.Controls.Add(Me.lblDocTitle)
        Me.pnlLinks.Controls.Add(Me.lnk5)
        Me.pnlLinks.Controls.Add(Me.lnk4)
        Me.pnlLinks.Controls.Add(Me.lnk3)
        Me.pnlLinks.Controls.Add(Me.lnk2)
        Me.pnlLinks.Controls.Add(Me.lnk1)
        Me.pnlLinks.Controls.Add(Me.lnk0)
        Me.pnlLinks.Location = New System.Drawing.Point(464, 16)
        Me.pnlLinks.Name = "pnlLinks"
        Me.pnlLinks.Size = New System.Drawing.Size(224, 156)
        Me.pnlLinks.TabIndex = 23
        '
        'lblDocTitle
        '
        Me.lblDocTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDocTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblDocTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocTitle.Location = New System.Drawing.Point(-4, 0)
        Me.lblDocTitle.Name = "lblDocTitle"
        Me.lblDocTitle.Size = New System.Drawing.Size(230, 24)
        Me.lblDocTitle.TabIndex = 26
        Me.lblDocTitle.Text = "Documentation and Links"
        Me.lblDocTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnk5
        '
        Me.lnk5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk5.BackColor = System.Drawing.Color.Transparent
        Me.lnk5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnk5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnk5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk5.Location = New System.Drawing.Point(8, 140)
        Me.lnk5.Name = "lnk5"
        Me.lnk5.Size = New System.Drawing.Size(208, 24)
        Me.lnk5.TabIndex = 25
        Me.lnk5.TabStop = True
        Me.lnk5.Text = "Useful Link"
        Me.lnk5.Visible = False
        '
        'lnk4
        '
        Me.lnk4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk4.BackColor = System.Drawing.Color.Transparent
        Me.lnk4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnk4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnk4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk4.Location = New System.Drawing.Point(8, 124)
        Me.lnk4.Name = "lnk4"
        Me.lnk4.Size = New System.Drawing.Size(208, 16)
        Me.lnk4.TabIndex = 24
        Me.lnk4.TabStop = True
        Me.lnk4.Text = "Useful Link"
        Me.lnk4.Visible = False
        '
        'lnk3
        '
        Me.lnk3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk3.BackColor = System.Drawing.Color.Transparent
        Me.lnk3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnk3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnk3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk3.Location = New System.Drawing.Point(8, 100)
        Me.lnk3.Name = "lnk3"
        Me.lnk3.Size = New System.Drawing.Size(208, 24)
        Me.lnk3.TabIndex = 23
        Me.lnk3.TabStop = True
        Me.lnk3.Text = "Useful Link"
        Me.lnk3.Visible = False
        '
        'lnk2
        '
        Me.lnk2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk2.BackColor = System.Drawing.Color.Transparent
        Me.lnk2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnk2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnk2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk2.Location = New System.Drawing.Point(8, 76)
        Me.lnk2.Name = "lnk2"
        Me.lnk2.Size = New System.Drawing.Size(208, 24)
        Me.lnk2.TabIndex = 22
        Me.lnk2.TabStop = True
        Me.lnk2.Text = "Useful Link"
        Me.lnk2.Visible = False
        '
        'lnk1
        '
        Me.lnk1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk1.BackColor = System.Drawing.Color.Transparent
        Me.lnk1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnk1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnk1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk1.Location = New System.Drawing.Point(8, 52)
        Me.lnk1.Name = "lnk1"
        Me.lnk1.Size = New System.Drawing.Size(208, 24)
        Me.lnk1.TabIndex = 21
        Me.lnk1.TabStop = True
        Me.lnk1.Text = "Useful Link"
        Me.lnk1.Visible = False
        '
        'lnk0
        '
        Me.lnk0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk0.BackColor = System.Drawing.Color.Transparent
        Me.lnk0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnk0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnk0.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnk0.Location = New System.Drawing.Point(8, 28)
        Me.lnk0.Name = "lnk0"
        Me.lnk0.Size = New System.Drawing.Size(208, 24)
        Me.lnk0.TabIndex = 20
        Me.lnk0.TabStop = True
        Me.lnk0.Text = "Useful Link"
        Me.lnk0.Visible = False
        '
        'lnkProxySettings
        '
        Me.lnkProxySettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkProxySettings.BackColor = System.Drawing.Color.Transparent
        Me.lnkProxySettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkProxySettings.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkProxySettings.ForeColor = System.Drawing.Color.Black
        Me.lnkProxySettings.Image = CType(resources.GetObject("lnkProxySettings.Image"), System.Drawing.Image)
        Me.lnkProxySettings.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lnkProxySettings.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkProxySettings.LinkColor = System.Drawing.Color.Black
        Me.lnkProxySettings.Location = New System.Drawing.Point(520, 324)
        Me.lnkProxySettings.Name = "lnkProxySettings"
        Me.lnkProxySettings.Size = New System.Drawing.Size(168, 24)
        Me.lnkProxySettings.TabIndex = 13
        Me.lnkProxySettings.TabStop = True
        Me.lnkProxySettings.Text = "Proxy Settings for Download"
        Me.lnkProxySettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnl3
        '
        Me.pnl3.BackColor = System.Drawing.Color.White
        Me.pnl3.Controls.Add(Me.pic3)
        Me.pnl3.Controls.Add(Me.lnkItem3)
        Me.pnl3.Location = New System.Drawing.Point(16, 256)
        Me.pnl3.Name = "pnl3"
        Me.pnl3.Size = New System.Drawing.Size(440, 64)
        Me.pnl3.TabIndex = 8
        Me.pnl3.Visible = False
        '
        'pic3
        '
        Me.pic3.Location = New System.Drawing.Point(8, 7)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(48, 48)
        Me.pic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic3.TabIndex = 6
        Me.pic3.TabStop = False
        '
        'lnkItem3
        '
        Me.lnkItem3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkItem3.Font = New System.Drawing.Font("Arial Black", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkItem3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkItem3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkItem3.LinkColor = System.Drawing.Color.Black
        Me.lnkItem3.Location = New System.Drawing.Point(56, 7)
        Me.lnkItem3.Name = "lnkItem3"
        Me.lnkItem3.Size = New System.Drawing.Size(376, 48)
        Me.lnkItem3.TabIndex = 3
        Me.lnkItem3.TabStop = True
        Me.lnkItem3.Text = "DrareTro Product Title Here"
        Me.lnkItem3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkItem3.VisitedLinkColor = System.Drawing.Color.DimGray
        '
        'pnl2
        '
        Me.pnl2.BackColor = System.Drawing.Color.White
        Me.pnl2.Controls.Add(Me.pic2)
        Me.pnl2.Controls.Add(Me.lnkItem2)
        Me.pnl2.Location = New System.Drawing.Point(16, 176)
        Me.pnl2.Name = "pnl2"
        Me.pnl2.Size = New System.Drawing.Size(440, 64)
        Me.pnl2.TabIndex = 7
        Me.pnl2.Visible = False
        '
        'pic2
        '
        Me.pic2.Location = New System.Drawing.Point(8, 7)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(48, 48)
        Me.pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic2.TabIndex = 6
        Me.pic2.TabStop = False
        '
        'lnkItem2
        '
        Me.lnkItem2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkItem2.Font = New System.Drawing.Font("Arial Black", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkItem2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkItem2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkItem2.LinkColor = System.Drawing.Color.Black
        Me.lnkItem2.Location = New System.Drawing.Point(56, 7)
        Me.lnkItem2.Name = "lnkItem2"
        Me.lnkItem2.Size = New System.Drawing.Size(376, 48)
        Me.lnkItem2.TabIndex = 3
        Me.lnkItem2.TabStop = True
        Me.lnkItem2.Text = "DrareTro Product Title Here"
        Me.lnkItem2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkItem2.VisitedLinkColor = System.Drawing.Color.DimGray
        '
        'pnl1
        '
        Me.pnl1.BackColor = System.Drawing.Color.White
        Me.pnl1.Controls.Add(Me.pic1)
        Me.pnl1.Controls.Add(Me.lnkItem1)
        Me.pnl1.Location = New System.Drawing.Point(16, 96)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(440, 64)
        Me.pnl1.TabIndex = 6
        Me.pnl1.Visible = False
        '
        'pic1
        '
        Me.pic1.Location = New System.Drawing.Point(8, 7)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(48, 48)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic1.TabIndex = 6
        Me.pic1.TabStop = False
        '
        'lnkItem1
        '
        Me.lnkItem1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkItem1.Font = New System.Drawing.Font("Arial Black", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkItem1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkItem1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkItem1.LinkColor = System.Drawing.Color.Black
        Me.lnkItem1.Location = New System.Drawing.Point(56, 7)
        Me.lnkItem1.Name = "lnkItem1"
        Me.lnkItem1.Size = New System.Drawing.Size(376, 48)
        Me.lnkItem1.TabIndex = 3
        Me.lnkItem1.TabStop = True
        Me.lnkItem1.Text = "DrareTro Product Title Here"
        Me.lnkItem1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkItem1.VisitedLinkColor = System.Drawing.Color.DimGray
        '
        'pnl0
        '
        Me.pnl0.BackColor = System.Drawing.Color.White
        Me.pnl0.Controls.Add(Me.pic0)
        Me.pnl0.Controls.Add(Me.lnkItem0)
        Me.pnl0.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnl0.Location = New System.Drawing.Point(16, 16)
        Me.pnl0.Name = "pnl0"
        Me.pnl0.Size = New System.Drawing.Size(440, 64)
        Me.pnl0.TabIndex = 5
        Me.pnl0.Visible = False
        '
        'pic0
        '
        Me.pic0.Location = New System.Drawing.Point(8, 8)
        Me.pic0.Name = "pic0"
        Me.pic0.Size = New System.Drawing.Size(48, 48)
        Me.pic0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic0.TabIndex = 5
        Me.pic0.TabStop = False
        '
        'lnkItem0
        '
        Me.lnkItem0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkItem0.Font = New System.Drawing.Font("Arial Black", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkItem0.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkItem0.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkItem0.LinkColor = System.Drawing.Color.Black
        Me.lnkItem0.Location = New System.Drawing.Point(56, 7)
        Me.lnkItem0.Name = "lnkItem0"
        Me.lnkItem0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkItem0.Size = New System.Drawing.Size(376, 48)
        Me.lnkItem0.TabIndex = 4
        Me.lnkItem0.TabStop = True
        Me.lnkItem0.Text = "DrareTro Product Title Here"
        Me.lnkItem0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkItem0.VisitedLinkColor = System.Drawing.Color.DimGray
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Arial Black", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(632, 56)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.Text = "DrareTro Installer"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 320)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 23)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "All Rights Reserved Raldatro, Inc."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'frmInstaller
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(722, 440)
        Me.Controls.Add(Me.pnlSecondaryBackground)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmInstaller"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DrareTro Server 2004 Installer"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlSecondaryBackground.ResumeLayout(False)
        Me.pnlDescription.ResumeLayout(False)
        Me.pnlLinks.ResumeLayout(False)
        Me.pnl3.ResumeLayout(False)
        Me.pnl2.ResumeLayout(False)
        Me.pnl1.ResumeLayout(False)
        Me.pnl0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
