<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pgm1 = New System.Windows.Forms.Button()
        Me.pgm2 = New System.Windows.Forms.Button()
        Me.pgm3 = New System.Windows.Forms.Button()
        Me.pgm4 = New System.Windows.Forms.Button()
        Me.pgm5 = New System.Windows.Forms.Button()
        Me.pgm6 = New System.Windows.Forms.Button()
        Me.pgm7 = New System.Windows.Forms.Button()
        Me.pgm8 = New System.Windows.Forms.Button()
        Me.chkLock = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnTally1 = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnTally2 = New System.Windows.Forms.Button()
        Me.btnTally3 = New System.Windows.Forms.Button()
        Me.btnTally4 = New System.Windows.Forms.Button()
        Me.btnTally5 = New System.Windows.Forms.Button()
        Me.btnTally6 = New System.Windows.Forms.Button()
        Me.btnTally7 = New System.Windows.Forms.Button()
        Me.btnTally8 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HELPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OPTIONSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RequirePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkAlwaysOnTop = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 29)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Tally 1:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 29)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tally 2:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(30, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 29)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tally 3:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(30, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 29)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Tally 4:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 214)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 29)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Tally 5:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(30, 257)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 29)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Tally 6:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(30, 300)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 29)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Tally 7:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(30, 344)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 29)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Tally 8:"
        '
        'pgm1
        '
        Me.pgm1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgm1.Enabled = False
        Me.pgm1.Location = New System.Drawing.Point(763, 45)
        Me.pgm1.Name = "pgm1"
        Me.pgm1.Size = New System.Drawing.Size(71, 23)
        Me.pgm1.TabIndex = 21
        Me.pgm1.UseVisualStyleBackColor = True
        '
        'pgm2
        '
        Me.pgm2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgm2.Enabled = False
        Me.pgm2.Location = New System.Drawing.Point(763, 90)
        Me.pgm2.Name = "pgm2"
        Me.pgm2.Size = New System.Drawing.Size(71, 23)
        Me.pgm2.TabIndex = 23
        Me.pgm2.UseVisualStyleBackColor = True
        '
        'pgm3
        '
        Me.pgm3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgm3.Enabled = False
        Me.pgm3.Location = New System.Drawing.Point(763, 135)
        Me.pgm3.Name = "pgm3"
        Me.pgm3.Size = New System.Drawing.Size(71, 23)
        Me.pgm3.TabIndex = 25
        Me.pgm3.UseVisualStyleBackColor = True
        '
        'pgm4
        '
        Me.pgm4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgm4.Enabled = False
        Me.pgm4.Location = New System.Drawing.Point(763, 178)
        Me.pgm4.Name = "pgm4"
        Me.pgm4.Size = New System.Drawing.Size(71, 23)
        Me.pgm4.TabIndex = 27
        Me.pgm4.UseVisualStyleBackColor = True
        '
        'pgm5
        '
        Me.pgm5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgm5.Enabled = False
        Me.pgm5.Location = New System.Drawing.Point(763, 221)
        Me.pgm5.Name = "pgm5"
        Me.pgm5.Size = New System.Drawing.Size(71, 23)
        Me.pgm5.TabIndex = 29
        Me.pgm5.UseVisualStyleBackColor = True
        '
        'pgm6
        '
        Me.pgm6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgm6.Enabled = False
        Me.pgm6.Location = New System.Drawing.Point(763, 264)
        Me.pgm6.Name = "pgm6"
        Me.pgm6.Size = New System.Drawing.Size(71, 23)
        Me.pgm6.TabIndex = 31
        Me.pgm6.UseVisualStyleBackColor = True
        '
        'pgm7
        '
        Me.pgm7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgm7.Enabled = False
        Me.pgm7.Location = New System.Drawing.Point(763, 307)
        Me.pgm7.Name = "pgm7"
        Me.pgm7.Size = New System.Drawing.Size(71, 23)
        Me.pgm7.TabIndex = 33
        Me.pgm7.UseVisualStyleBackColor = True
        '
        'pgm8
        '
        Me.pgm8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgm8.Enabled = False
        Me.pgm8.Location = New System.Drawing.Point(763, 351)
        Me.pgm8.Name = "pgm8"
        Me.pgm8.Size = New System.Drawing.Size(71, 23)
        Me.pgm8.TabIndex = 35
        Me.pgm8.UseVisualStyleBackColor = True
        '
        'chkLock
        '
        Me.chkLock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLock.AutoSize = True
        Me.chkLock.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLock.Location = New System.Drawing.Point(131, 387)
        Me.chkLock.Name = "chkLock"
        Me.chkLock.Size = New System.Drawing.Size(262, 33)
        Me.chkLock.TabIndex = 38
        Me.chkLock.Text = "Lock Tally Selection"
        Me.chkLock.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(178, 434)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Label9"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(178, 451)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Label10"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(178, 468)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Label11"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(379, 434)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Label12"
        Me.Label12.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(379, 447)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "Label13"
        Me.Label13.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(379, 460)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "Label14"
        Me.Label14.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(379, 473)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 45
        Me.Label15.Text = "Label15"
        Me.Label15.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(473, 434)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Label16"
        Me.Label16.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(473, 447)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Label17"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(473, 460)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 13)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = "Label18"
        Me.Label18.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(473, 473)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 13)
        Me.Label19.TabIndex = 49
        Me.Label19.Text = "Label19"
        Me.Label19.Visible = False
        '
        'btnTally1
        '
        Me.btnTally1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTally1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTally1.Location = New System.Drawing.Point(131, 38)
        Me.btnTally1.Name = "btnTally1"
        Me.btnTally1.Size = New System.Drawing.Size(626, 37)
        Me.btnTally1.TabIndex = 52
        Me.btnTally1.Text = "Not Assigned"
        Me.btnTally1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTally1.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(489, 387)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(268, 43)
        Me.btnRefresh.TabIndex = 20
        Me.btnRefresh.Text = "Connect to Wirecast"
        Me.btnRefresh.UseVisualStyleBackColor = True
        Me.btnRefresh.Visible = False
        '
        'btnTally2
        '
        Me.btnTally2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTally2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTally2.Location = New System.Drawing.Point(131, 82)
        Me.btnTally2.Name = "btnTally2"
        Me.btnTally2.Size = New System.Drawing.Size(626, 37)
        Me.btnTally2.TabIndex = 53
        Me.btnTally2.Text = "Not Assigned"
        Me.btnTally2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTally2.UseVisualStyleBackColor = True
        '
        'btnTally3
        '
        Me.btnTally3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTally3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTally3.Location = New System.Drawing.Point(131, 126)
        Me.btnTally3.Name = "btnTally3"
        Me.btnTally3.Size = New System.Drawing.Size(626, 37)
        Me.btnTally3.TabIndex = 54
        Me.btnTally3.Text = "Not Assigned"
        Me.btnTally3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTally3.UseVisualStyleBackColor = True
        '
        'btnTally4
        '
        Me.btnTally4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTally4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTally4.Location = New System.Drawing.Point(131, 169)
        Me.btnTally4.Name = "btnTally4"
        Me.btnTally4.Size = New System.Drawing.Size(626, 37)
        Me.btnTally4.TabIndex = 55
        Me.btnTally4.Text = "Not Assigned"
        Me.btnTally4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTally4.UseVisualStyleBackColor = True
        '
        'btnTally5
        '
        Me.btnTally5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTally5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTally5.Location = New System.Drawing.Point(131, 212)
        Me.btnTally5.Name = "btnTally5"
        Me.btnTally5.Size = New System.Drawing.Size(626, 37)
        Me.btnTally5.TabIndex = 56
        Me.btnTally5.Text = "Not Assigned"
        Me.btnTally5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTally5.UseVisualStyleBackColor = True
        '
        'btnTally6
        '
        Me.btnTally6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTally6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTally6.Location = New System.Drawing.Point(131, 255)
        Me.btnTally6.Name = "btnTally6"
        Me.btnTally6.Size = New System.Drawing.Size(626, 37)
        Me.btnTally6.TabIndex = 57
        Me.btnTally6.Text = "Not Assigned"
        Me.btnTally6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTally6.UseVisualStyleBackColor = True
        '
        'btnTally7
        '
        Me.btnTally7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTally7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTally7.Location = New System.Drawing.Point(131, 298)
        Me.btnTally7.Name = "btnTally7"
        Me.btnTally7.Size = New System.Drawing.Size(626, 37)
        Me.btnTally7.TabIndex = 58
        Me.btnTally7.Text = "Not Assigned"
        Me.btnTally7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTally7.UseVisualStyleBackColor = True
        '
        'btnTally8
        '
        Me.btnTally8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTally8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTally8.Location = New System.Drawing.Point(131, 342)
        Me.btnTally8.Name = "btnTally8"
        Me.btnTally8.Size = New System.Drawing.Size(626, 37)
        Me.btnTally8.TabIndex = 59
        Me.btnTally8.Text = "Not Assigned"
        Me.btnTally8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTally8.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OPTIONSToolStripMenuItem, Me.HELPToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(838, 24)
        Me.MenuStrip1.TabIndex = 60
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.FileToolStripMenuItem.Text = "FILE"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As..."
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HELPToolStripMenuItem
        '
        Me.HELPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HELPToolStripMenuItem.Name = "HELPToolStripMenuItem"
        Me.HELPToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.HELPToolStripMenuItem.Text = "HELP"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'OPTIONSToolStripMenuItem
        '
        Me.OPTIONSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RequirePasswordToolStripMenuItem})
        Me.OPTIONSToolStripMenuItem.Name = "OPTIONSToolStripMenuItem"
        Me.OPTIONSToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.OPTIONSToolStripMenuItem.Text = "OPTIONS"
        '
        'RequirePasswordToolStripMenuItem
        '
        Me.RequirePasswordToolStripMenuItem.CheckOnClick = True
        Me.RequirePasswordToolStripMenuItem.Name = "RequirePasswordToolStripMenuItem"
        Me.RequirePasswordToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.RequirePasswordToolStripMenuItem.Text = "Require Password to Unlock Tally Selection"
        '
        'chkAlwaysOnTop
        '
        Me.chkAlwaysOnTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAlwaysOnTop.AutoSize = True
        Me.chkAlwaysOnTop.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlwaysOnTop.Location = New System.Drawing.Point(625, 455)
        Me.chkAlwaysOnTop.Name = "chkAlwaysOnTop"
        Me.chkAlwaysOnTop.Size = New System.Drawing.Size(201, 33)
        Me.chkAlwaysOnTop.TabIndex = 61
        Me.chkAlwaysOnTop.Text = "Always on Top"
        Me.chkAlwaysOnTop.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 494)
        Me.Controls.Add(Me.chkAlwaysOnTop)
        Me.Controls.Add(Me.btnTally8)
        Me.Controls.Add(Me.btnTally7)
        Me.Controls.Add(Me.btnTally6)
        Me.Controls.Add(Me.btnTally5)
        Me.Controls.Add(Me.btnTally4)
        Me.Controls.Add(Me.btnTally3)
        Me.Controls.Add(Me.btnTally2)
        Me.Controls.Add(Me.btnTally1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkLock)
        Me.Controls.Add(Me.pgm8)
        Me.Controls.Add(Me.pgm7)
        Me.Controls.Add(Me.pgm6)
        Me.Controls.Add(Me.pgm5)
        Me.Controls.Add(Me.pgm4)
        Me.Controls.Add(Me.pgm3)
        Me.Controls.Add(Me.pgm2)
        Me.Controls.Add(Me.pgm1)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(854, 628)
        Me.Name = "frmMain"
        Me.Text = "WireCast Tally Controller "
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pgm1 As System.Windows.Forms.Button
    Friend WithEvents pgm2 As System.Windows.Forms.Button
    Friend WithEvents pgm3 As System.Windows.Forms.Button
    Friend WithEvents pgm4 As System.Windows.Forms.Button
    Friend WithEvents pgm5 As System.Windows.Forms.Button
    Friend WithEvents pgm6 As System.Windows.Forms.Button
    Friend WithEvents pgm7 As System.Windows.Forms.Button
    Friend WithEvents pgm8 As System.Windows.Forms.Button
    Friend WithEvents chkLock As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnTally1 As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnTally2 As System.Windows.Forms.Button
    Friend WithEvents btnTally3 As System.Windows.Forms.Button
    Friend WithEvents btnTally4 As System.Windows.Forms.Button
    Friend WithEvents btnTally5 As System.Windows.Forms.Button
    Friend WithEvents btnTally6 As System.Windows.Forms.Button
    Friend WithEvents btnTally7 As System.Windows.Forms.Button
    Friend WithEvents btnTally8 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HELPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OPTIONSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RequirePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAlwaysOnTop As System.Windows.Forms.CheckBox

End Class
