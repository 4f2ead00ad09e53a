<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.IMDBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovieMeterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pnlMsgBox = New System.Windows.Forms.Panel()
        Me.lblMsgBoxMsg = New System.Windows.Forms.Label()
        Me.btnMsgBoxRight = New System.Windows.Forms.Button()
        Me.btnMsgBoxMid = New System.Windows.Forms.Button()
        Me.btnMsgBoxLeft = New System.Windows.Forms.Button()
        Me.btnPasswordExit = New System.Windows.Forms.Button()
        Me.lblMsgBox = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnIcon = New System.Windows.Forms.Button()
        Me.cmbSpotDogFilters = New System.Windows.Forms.ComboBox()
        Me.chkNewSpots = New System.Windows.Forms.CheckBox()
        Me.lblDogspotFilters = New System.Windows.Forms.Label()
        Me.lblNrOfItems = New System.Windows.Forms.Label()
        Me.grpRenameFilter = New System.Windows.Forms.GroupBox()
        Me.lblNewName = New System.Windows.Forms.Label()
        Me.lblOtherFilter = New System.Windows.Forms.Label()
        Me.txtRenSpotnetFilter = New System.Windows.Forms.TextBox()
        Me.btnApplyRename = New System.Windows.Forms.Button()
        Me.btnCloseRename = New System.Windows.Forms.Button()
        Me.cmbOtherFilters = New System.Windows.Forms.ComboBox()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.btnXML = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnTrailers2 = New System.Windows.Forms.Button()
        Me.btnTrailers1 = New System.Windows.Forms.Button()
        Me.btnBackup = New System.Windows.Forms.Button()
        Me.btnFindTitles = New System.Windows.Forms.Button()
        Me.btnRenameFilter = New System.Windows.Forms.Button()
        Me.lblOptions = New System.Windows.Forms.Label()
        Me.chkAllwaysOnTop = New System.Windows.Forms.CheckBox()
        Me.chkCopyMode = New System.Windows.Forms.CheckBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblEqual = New System.Windows.Forms.Label()
        Me.chkPrio = New System.Windows.Forms.CheckBox()
        Me.lblSignature = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.btnEnableDisable = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelTitle = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnAddTitle = New System.Windows.Forms.Button()
        Me.grpFindTitles = New System.Windows.Forms.GroupBox()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.txtFindTitles = New System.Windows.Forms.TextBox()
        Me.grpBackup = New System.Windows.Forms.GroupBox()
        Me.lblBackupResult = New System.Windows.Forms.Label()
        Me.btnMakeBackup = New System.Windows.Forms.Button()
        Me.btnRestoreBackup = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pnlMsgBox.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpRenameFilter.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpFindTitles.SuspendLayout()
        Me.grpBackup.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(245, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Location = New System.Drawing.Point(7, 41)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1002, 417)
        Me.DataGridView1.TabIndex = 35
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IMDBToolStripMenuItem, Me.MovieMeterToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.ShowItemToolTips = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(117, 48)
        '
        'IMDBToolStripMenuItem
        '
        Me.IMDBToolStripMenuItem.Name = "IMDBToolStripMenuItem"
        Me.IMDBToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.IMDBToolStripMenuItem.Text = "IMDB"
        '
        'MovieMeterToolStripMenuItem
        '
        Me.MovieMeterToolStripMenuItem.Name = "MovieMeterToolStripMenuItem"
        Me.MovieMeterToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.MovieMeterToolStripMenuItem.Text = "MovieMeter"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Image Files(*.bmp;*.gif;*.ico;*.jpg;*.jpeg;*.png;*.tiff)|*.bmp;*.gif;*.ico;*.jpg;*" & _
            ".jpeg;*.png;*.tiff"
        '
        'pnlMsgBox
        '
        Me.pnlMsgBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMsgBox.Controls.Add(Me.lblMsgBoxMsg)
        Me.pnlMsgBox.Controls.Add(Me.btnMsgBoxRight)
        Me.pnlMsgBox.Controls.Add(Me.btnMsgBoxMid)
        Me.pnlMsgBox.Controls.Add(Me.btnMsgBoxLeft)
        Me.pnlMsgBox.Controls.Add(Me.btnPasswordExit)
        Me.pnlMsgBox.Controls.Add(Me.lblMsgBox)
        Me.pnlMsgBox.Location = New System.Drawing.Point(16, 50)
        Me.pnlMsgBox.Name = "pnlMsgBox"
        Me.pnlMsgBox.Size = New System.Drawing.Size(300, 150)
        Me.pnlMsgBox.TabIndex = 50
        Me.pnlMsgBox.Visible = False
        '
        'lblMsgBoxMsg
        '
        Me.lblMsgBoxMsg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsgBoxMsg.Location = New System.Drawing.Point(6, 45)
        Me.lblMsgBoxMsg.Name = "lblMsgBoxMsg"
        Me.lblMsgBoxMsg.Size = New System.Drawing.Size(286, 53)
        Me.lblMsgBoxMsg.TabIndex = 53
        Me.lblMsgBoxMsg.Text = "Text"
        Me.lblMsgBoxMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMsgBoxRight
        '
        Me.btnMsgBoxRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMsgBoxRight.Location = New System.Drawing.Point(217, 116)
        Me.btnMsgBoxRight.Name = "btnMsgBoxRight"
        Me.btnMsgBoxRight.Size = New System.Drawing.Size(75, 26)
        Me.btnMsgBoxRight.TabIndex = 56
        Me.btnMsgBoxRight.Text = "Right"
        Me.btnMsgBoxRight.UseVisualStyleBackColor = True
        '
        'btnMsgBoxMid
        '
        Me.btnMsgBoxMid.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMsgBoxMid.Location = New System.Drawing.Point(112, 116)
        Me.btnMsgBoxMid.Name = "btnMsgBoxMid"
        Me.btnMsgBoxMid.Size = New System.Drawing.Size(75, 26)
        Me.btnMsgBoxMid.TabIndex = 55
        Me.btnMsgBoxMid.Text = "Mid"
        Me.btnMsgBoxMid.UseVisualStyleBackColor = True
        '
        'btnMsgBoxLeft
        '
        Me.btnMsgBoxLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMsgBoxLeft.Location = New System.Drawing.Point(6, 116)
        Me.btnMsgBoxLeft.Name = "btnMsgBoxLeft"
        Me.btnMsgBoxLeft.Size = New System.Drawing.Size(75, 26)
        Me.btnMsgBoxLeft.TabIndex = 54
        Me.btnMsgBoxLeft.Text = "Left"
        Me.btnMsgBoxLeft.UseVisualStyleBackColor = True
        '
        'btnPasswordExit
        '
        Me.btnPasswordExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPasswordExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPasswordExit.Enabled = False
        Me.btnPasswordExit.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnPasswordExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnPasswordExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.btnPasswordExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPasswordExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPasswordExit.Location = New System.Drawing.Point(280, 6)
        Me.btnPasswordExit.Name = "btnPasswordExit"
        Me.btnPasswordExit.Size = New System.Drawing.Size(12, 12)
        Me.btnPasswordExit.TabIndex = 52
        Me.btnPasswordExit.UseVisualStyleBackColor = False
        '
        'lblMsgBox
        '
        Me.lblMsgBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsgBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMsgBox.Location = New System.Drawing.Point(3, 3)
        Me.lblMsgBox.Name = "lblMsgBox"
        Me.lblMsgBox.Size = New System.Drawing.Size(292, 25)
        Me.lblMsgBox.TabIndex = 51
        Me.lblMsgBox.Text = "Label"
        Me.lblMsgBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTop
        '
        Me.pnlTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTop.Controls.Add(Me.GroupBox1)
        Me.pnlTop.Controls.Add(Me.lblDogspotFilters)
        Me.pnlTop.Controls.Add(Me.lblNrOfItems)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1016, 41)
        Me.pnlTop.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnIcon)
        Me.GroupBox1.Controls.Add(Me.cmbSpotDogFilters)
        Me.GroupBox1.Controls.Add(Me.chkNewSpots)
        Me.GroupBox1.Location = New System.Drawing.Point(43, -1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(457, 34)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'btnIcon
        '
        Me.btnIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIcon.Enabled = False
        Me.btnIcon.Location = New System.Drawing.Point(273, 8)
        Me.btnIcon.Name = "btnIcon"
        Me.btnIcon.Size = New System.Drawing.Size(27, 27)
        Me.btnIcon.TabIndex = 5
        Me.btnIcon.UseVisualStyleBackColor = True
        '
        'cmbSpotDogFilters
        '
        Me.cmbSpotDogFilters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpotDogFilters.FormattingEnabled = True
        Me.cmbSpotDogFilters.Location = New System.Drawing.Point(0, 9)
        Me.cmbSpotDogFilters.Name = "cmbSpotDogFilters"
        Me.cmbSpotDogFilters.Size = New System.Drawing.Size(267, 25)
        Me.cmbSpotDogFilters.Sorted = True
        Me.cmbSpotDogFilters.TabIndex = 4
        '
        'chkNewSpots
        '
        Me.chkNewSpots.BackColor = System.Drawing.Color.Transparent
        Me.chkNewSpots.Location = New System.Drawing.Point(326, 12)
        Me.chkNewSpots.Name = "chkNewSpots"
        Me.chkNewSpots.Size = New System.Drawing.Size(98, 21)
        Me.chkNewSpots.TabIndex = 6
        Me.chkNewSpots.Text = "New spots only"
        Me.chkNewSpots.UseVisualStyleBackColor = False
        '
        'lblDogspotFilters
        '
        Me.lblDogspotFilters.AutoSize = True
        Me.lblDogspotFilters.BackColor = System.Drawing.Color.Transparent
        Me.lblDogspotFilters.Location = New System.Drawing.Point(4, 12)
        Me.lblDogspotFilters.Name = "lblDogspotFilters"
        Me.lblDogspotFilters.Size = New System.Drawing.Size(36, 17)
        Me.lblDogspotFilters.TabIndex = 2
        Me.lblDogspotFilters.Text = "SD_ :"
        '
        'lblNrOfItems
        '
        Me.lblNrOfItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNrOfItems.BackColor = System.Drawing.Color.Transparent
        Me.lblNrOfItems.Location = New System.Drawing.Point(878, 12)
        Me.lblNrOfItems.Name = "lblNrOfItems"
        Me.lblNrOfItems.Size = New System.Drawing.Size(136, 17)
        Me.lblNrOfItems.TabIndex = 27
        Me.lblNrOfItems.Text = "Number of items: 0"
        Me.lblNrOfItems.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpRenameFilter
        '
        Me.grpRenameFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRenameFilter.Controls.Add(Me.lblNewName)
        Me.grpRenameFilter.Controls.Add(Me.lblOtherFilter)
        Me.grpRenameFilter.Controls.Add(Me.txtRenSpotnetFilter)
        Me.grpRenameFilter.Controls.Add(Me.btnApplyRename)
        Me.grpRenameFilter.Controls.Add(Me.btnCloseRename)
        Me.grpRenameFilter.Controls.Add(Me.cmbOtherFilters)
        Me.grpRenameFilter.Location = New System.Drawing.Point(717, 32)
        Me.grpRenameFilter.Name = "grpRenameFilter"
        Me.grpRenameFilter.Size = New System.Drawing.Size(291, 163)
        Me.grpRenameFilter.TabIndex = 12
        Me.grpRenameFilter.TabStop = False
        Me.grpRenameFilter.Text = "Rename Filter"
        Me.grpRenameFilter.Visible = False
        '
        'lblNewName
        '
        Me.lblNewName.AutoSize = True
        Me.lblNewName.Location = New System.Drawing.Point(6, 66)
        Me.lblNewName.Name = "lblNewName"
        Me.lblNewName.Size = New System.Drawing.Size(74, 17)
        Me.lblNewName.TabIndex = 15
        Me.lblNewName.Text = "Rename to:"
        '
        'lblOtherFilter
        '
        Me.lblOtherFilter.AutoSize = True
        Me.lblOtherFilter.Location = New System.Drawing.Point(6, 21)
        Me.lblOtherFilter.Name = "lblOtherFilter"
        Me.lblOtherFilter.Size = New System.Drawing.Size(92, 17)
        Me.lblOtherFilter.TabIndex = 13
        Me.lblOtherFilter.Text = "Spotnet filters:"
        '
        'txtRenSpotnetFilter
        '
        Me.txtRenSpotnetFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRenSpotnetFilter.Location = New System.Drawing.Point(8, 86)
        Me.txtRenSpotnetFilter.Name = "txtRenSpotnetFilter"
        Me.txtRenSpotnetFilter.Size = New System.Drawing.Size(276, 25)
        Me.txtRenSpotnetFilter.TabIndex = 16
        '
        'btnApplyRename
        '
        Me.btnApplyRename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnApplyRename.Location = New System.Drawing.Point(8, 130)
        Me.btnApplyRename.Name = "btnApplyRename"
        Me.btnApplyRename.Size = New System.Drawing.Size(75, 26)
        Me.btnApplyRename.TabIndex = 17
        Me.btnApplyRename.Text = "Apply"
        Me.btnApplyRename.UseVisualStyleBackColor = True
        '
        'btnCloseRename
        '
        Me.btnCloseRename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseRename.Location = New System.Drawing.Point(210, 130)
        Me.btnCloseRename.Name = "btnCloseRename"
        Me.btnCloseRename.Size = New System.Drawing.Size(75, 26)
        Me.btnCloseRename.TabIndex = 18
        Me.btnCloseRename.Text = "Close"
        Me.btnCloseRename.UseVisualStyleBackColor = True
        '
        'cmbOtherFilters
        '
        Me.cmbOtherFilters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbOtherFilters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOtherFilters.FormattingEnabled = True
        Me.cmbOtherFilters.Location = New System.Drawing.Point(8, 41)
        Me.cmbOtherFilters.Name = "cmbOtherFilters"
        Me.cmbOtherFilters.Size = New System.Drawing.Size(276, 25)
        Me.cmbOtherFilters.Sorted = True
        Me.cmbOtherFilters.TabIndex = 14
        '
        'grpOptions
        '
        Me.grpOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOptions.Controls.Add(Me.btnXML)
        Me.grpOptions.Controls.Add(Me.Panel3)
        Me.grpOptions.Controls.Add(Me.Panel2)
        Me.grpOptions.Controls.Add(Me.Panel1)
        Me.grpOptions.Controls.Add(Me.btnAbout)
        Me.grpOptions.Controls.Add(Me.btnTrailers2)
        Me.grpOptions.Controls.Add(Me.btnTrailers1)
        Me.grpOptions.Controls.Add(Me.btnBackup)
        Me.grpOptions.Controls.Add(Me.btnFindTitles)
        Me.grpOptions.Controls.Add(Me.btnRenameFilter)
        Me.grpOptions.Controls.Add(Me.lblOptions)
        Me.grpOptions.Controls.Add(Me.chkAllwaysOnTop)
        Me.grpOptions.Controls.Add(Me.chkCopyMode)
        Me.grpOptions.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grpOptions.Location = New System.Drawing.Point(717, -1)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(126, 342)
        Me.grpOptions.TabIndex = 7
        Me.grpOptions.TabStop = False
        '
        'btnXML
        '
        Me.btnXML.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXML.Location = New System.Drawing.Point(8, 156)
        Me.btnXML.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnXML.Name = "btnXML"
        Me.btnXML.Size = New System.Drawing.Size(110, 26)
        Me.btnXML.TabIndex = 23
        Me.btnXML.Text = "Edit XML"
        Me.btnXML.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Location = New System.Drawing.Point(8, 259)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(110, 4)
        Me.Panel3.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(8, 299)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(110, 4)
        Me.Panel2.TabIndex = 33
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(8, 188)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(110, 4)
        Me.Panel1.TabIndex = 24
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(8, 307)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(110, 26)
        Me.btnAbout.TabIndex = 34
        Me.btnAbout.Text = "About..."
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'btnTrailers2
        '
        Me.btnTrailers2.Location = New System.Drawing.Point(8, 227)
        Me.btnTrailers2.Name = "btnTrailers2"
        Me.btnTrailers2.Size = New System.Drawing.Size(110, 26)
        Me.btnTrailers2.TabIndex = 26
        Me.btnTrailers2.Text = "HD-Trailers.net"
        Me.btnTrailers2.UseVisualStyleBackColor = True
        '
        'btnTrailers1
        '
        Me.btnTrailers1.Location = New System.Drawing.Point(8, 196)
        Me.btnTrailers1.Name = "btnTrailers1"
        Me.btnTrailers1.Size = New System.Drawing.Size(110, 26)
        Me.btnTrailers1.TabIndex = 25
        Me.btnTrailers1.Text = "Apple Trailers"
        Me.btnTrailers1.UseVisualStyleBackColor = True
        '
        'btnBackup
        '
        Me.btnBackup.Location = New System.Drawing.Point(8, 267)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(110, 26)
        Me.btnBackup.TabIndex = 28
        Me.btnBackup.Text = "Backup..."
        Me.btnBackup.UseVisualStyleBackColor = True
        '
        'btnFindTitles
        '
        Me.btnFindTitles.Location = New System.Drawing.Point(8, 125)
        Me.btnFindTitles.Name = "btnFindTitles"
        Me.btnFindTitles.Size = New System.Drawing.Size(110, 26)
        Me.btnFindTitles.TabIndex = 19
        Me.btnFindTitles.Text = "Find item(s)..."
        Me.btnFindTitles.UseVisualStyleBackColor = True
        '
        'btnRenameFilter
        '
        Me.btnRenameFilter.Location = New System.Drawing.Point(8, 94)
        Me.btnRenameFilter.Name = "btnRenameFilter"
        Me.btnRenameFilter.Size = New System.Drawing.Size(110, 26)
        Me.btnRenameFilter.TabIndex = 11
        Me.btnRenameFilter.Text = "Rename filters..."
        Me.btnRenameFilter.UseVisualStyleBackColor = True
        '
        'lblOptions
        '
        Me.lblOptions.Location = New System.Drawing.Point(8, 12)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(110, 19)
        Me.lblOptions.TabIndex = 8
        Me.lblOptions.Text = "More..."
        Me.lblOptions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkAllwaysOnTop
        '
        Me.chkAllwaysOnTop.Location = New System.Drawing.Point(9, 64)
        Me.chkAllwaysOnTop.Name = "chkAllwaysOnTop"
        Me.chkAllwaysOnTop.Size = New System.Drawing.Size(110, 26)
        Me.chkAllwaysOnTop.TabIndex = 10
        Me.chkAllwaysOnTop.Text = "Always on top"
        Me.chkAllwaysOnTop.UseVisualStyleBackColor = True
        '
        'chkCopyMode
        '
        Me.chkCopyMode.Location = New System.Drawing.Point(9, 37)
        Me.chkCopyMode.Name = "chkCopyMode"
        Me.chkCopyMode.Size = New System.Drawing.Size(110, 26)
        Me.chkCopyMode.TabIndex = 9
        Me.chkCopyMode.Text = "Copy mode"
        Me.chkCopyMode.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.Controls.Add(Me.lblTitle)
        Me.pnlBottom.Controls.Add(Me.GroupBox2)
        Me.pnlBottom.Controls.Add(Me.chkPrio)
        Me.pnlBottom.Controls.Add(Me.lblSignature)
        Me.pnlBottom.Controls.Add(Me.lblNote)
        Me.pnlBottom.Controls.Add(Me.lblFilter)
        Me.pnlBottom.Controls.Add(Me.txtTitle)
        Me.pnlBottom.Controls.Add(Me.txtNote)
        Me.pnlBottom.Controls.Add(Me.txtFilter)
        Me.pnlBottom.Controls.Add(Me.btnEnableDisable)
        Me.pnlBottom.Controls.Add(Me.btnEdit)
        Me.pnlBottom.Controls.Add(Me.btnDelTitle)
        Me.pnlBottom.Controls.Add(Me.btnSave)
        Me.pnlBottom.Controls.Add(Me.btnAddTitle)
        Me.pnlBottom.Location = New System.Drawing.Point(0, 458)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1016, 108)
        Me.pnlBottom.TabIndex = 29
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Location = New System.Drawing.Point(4, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(39, 17)
        Me.lblTitle.TabIndex = 36
        Me.lblTitle.Text = "Title :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lblEqual)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 21)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(21, 24)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        '
        'lblEqual
        '
        Me.lblEqual.BackColor = System.Drawing.Color.Transparent
        Me.lblEqual.Location = New System.Drawing.Point(4, 6)
        Me.lblEqual.Name = "lblEqual"
        Me.lblEqual.Size = New System.Drawing.Size(15, 13)
        Me.lblEqual.TabIndex = 39
        Me.lblEqual.Text = "≈"
        Me.lblEqual.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkPrio
        '
        Me.chkPrio.AutoSize = True
        Me.chkPrio.Enabled = False
        Me.chkPrio.Location = New System.Drawing.Point(302, 78)
        Me.chkPrio.Name = "chkPrio"
        Me.chkPrio.Size = New System.Drawing.Size(50, 21)
        Me.chkPrio.TabIndex = 44
        Me.chkPrio.Text = "Top"
        Me.chkPrio.UseVisualStyleBackColor = True
        '
        'lblSignature
        '
        Me.lblSignature.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSignature.AutoSize = True
        Me.lblSignature.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignature.ForeColor = System.Drawing.Color.Silver
        Me.lblSignature.Location = New System.Drawing.Point(976, 97)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.Size = New System.Drawing.Size(42, 12)
        Me.lblSignature.TabIndex = 57
        Me.lblSignature.Text = "TorveLio"
        '
        'lblNote
        '
        Me.lblNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNote.AutoSize = True
        Me.lblNote.BackColor = System.Drawing.Color.Transparent
        Me.lblNote.Location = New System.Drawing.Point(4, 78)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(40, 17)
        Me.lblNote.TabIndex = 42
        Me.lblNote.Text = "Note:"
        '
        'lblFilter
        '
        Me.lblFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFilter.AutoSize = True
        Me.lblFilter.BackColor = System.Drawing.Color.Transparent
        Me.lblFilter.Location = New System.Drawing.Point(4, 45)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(39, 17)
        Me.lblFilter.TabIndex = 40
        Me.lblFilter.Text = "Filter:"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(44, 8)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(300, 25)
        Me.txtTitle.TabIndex = 37
        '
        'txtNote
        '
        Me.txtNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNote.Location = New System.Drawing.Point(44, 75)
        Me.txtNote.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(251, 25)
        Me.txtNote.TabIndex = 43
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Location = New System.Drawing.Point(44, 42)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(300, 25)
        Me.txtFilter.TabIndex = 41
        '
        'btnEnableDisable
        '
        Me.btnEnableDisable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnableDisable.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnableDisable.Location = New System.Drawing.Point(811, 75)
        Me.btnEnableDisable.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEnableDisable.Name = "btnEnableDisable"
        Me.btnEnableDisable.Size = New System.Drawing.Size(87, 26)
        Me.btnEnableDisable.TabIndex = 48
        Me.btnEnableDisable.Text = "Downloaded"
        Me.btnEnableDisable.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Enabled = False
        Me.btnEdit.Location = New System.Drawing.Point(700, 7)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(87, 60)
        Me.btnEdit.TabIndex = 46
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnDelTitle
        '
        Me.btnDelTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelTitle.Enabled = False
        Me.btnDelTitle.Location = New System.Drawing.Point(811, 7)
        Me.btnDelTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDelTitle.Name = "btnDelTitle"
        Me.btnDelTitle.Size = New System.Drawing.Size(87, 60)
        Me.btnDelTitle.TabIndex = 47
        Me.btnDelTitle.Text = "Delete"
        Me.btnDelTitle.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(922, 8)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(87, 60)
        Me.btnSave.TabIndex = 49
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnAddTitle
        '
        Me.btnAddTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddTitle.Enabled = False
        Me.btnAddTitle.Location = New System.Drawing.Point(589, 7)
        Me.btnAddTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAddTitle.Name = "btnAddTitle"
        Me.btnAddTitle.Size = New System.Drawing.Size(87, 60)
        Me.btnAddTitle.TabIndex = 45
        Me.btnAddTitle.Text = "Add"
        Me.btnAddTitle.UseVisualStyleBackColor = True
        '
        'grpFindTitles
        '
        Me.grpFindTitles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFindTitles.Controls.Add(Me.btnFind)
        Me.grpFindTitles.Controls.Add(Me.txtFindTitles)
        Me.grpFindTitles.Location = New System.Drawing.Point(717, 32)
        Me.grpFindTitles.Name = "grpFindTitles"
        Me.grpFindTitles.Size = New System.Drawing.Size(291, 51)
        Me.grpFindTitles.TabIndex = 20
        Me.grpFindTitles.TabStop = False
        Me.grpFindTitles.Text = "Find item(s)"
        Me.grpFindTitles.Visible = False
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(258, 17)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(26, 26)
        Me.btnFind.TabIndex = 22
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'txtFindTitles
        '
        Me.txtFindTitles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFindTitles.Location = New System.Drawing.Point(8, 18)
        Me.txtFindTitles.Name = "txtFindTitles"
        Me.txtFindTitles.Size = New System.Drawing.Size(244, 25)
        Me.txtFindTitles.TabIndex = 21
        '
        'grpBackup
        '
        Me.grpBackup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBackup.Controls.Add(Me.lblBackupResult)
        Me.grpBackup.Controls.Add(Me.btnMakeBackup)
        Me.grpBackup.Controls.Add(Me.btnRestoreBackup)
        Me.grpBackup.Location = New System.Drawing.Point(717, 32)
        Me.grpBackup.Name = "grpBackup"
        Me.grpBackup.Size = New System.Drawing.Size(291, 118)
        Me.grpBackup.TabIndex = 29
        Me.grpBackup.TabStop = False
        Me.grpBackup.Text = "Backup"
        Me.grpBackup.Visible = False
        '
        'lblBackupResult
        '
        Me.lblBackupResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblBackupResult.Location = New System.Drawing.Point(8, 18)
        Me.lblBackupResult.Name = "lblBackupResult"
        Me.lblBackupResult.Size = New System.Drawing.Size(276, 25)
        Me.lblBackupResult.TabIndex = 30
        Me.lblBackupResult.Text = "Ready."
        Me.lblBackupResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMakeBackup
        '
        Me.btnMakeBackup.Location = New System.Drawing.Point(8, 50)
        Me.btnMakeBackup.Name = "btnMakeBackup"
        Me.btnMakeBackup.Size = New System.Drawing.Size(276, 26)
        Me.btnMakeBackup.TabIndex = 31
        Me.btnMakeBackup.Text = "Make backup (*.bak)"
        Me.btnMakeBackup.UseVisualStyleBackColor = True
        '
        'btnRestoreBackup
        '
        Me.btnRestoreBackup.Location = New System.Drawing.Point(8, 82)
        Me.btnRestoreBackup.Name = "btnRestoreBackup"
        Me.btnRestoreBackup.Size = New System.Drawing.Size(276, 26)
        Me.btnRestoreBackup.TabIndex = 32
        Me.btnRestoreBackup.Text = "Restore backup (*.bak)"
        Me.btnRestoreBackup.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1016, 566)
        Me.Controls.Add(Me.grpRenameFilter)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.pnlMsgBox)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.grpBackup)
        Me.Controls.Add(Me.grpFindTitles)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(822, 492)
        Me.Name = "Form1"
        Me.Text = "SpotDog v0.9.7"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.pnlMsgBox.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.grpRenameFilter.ResumeLayout(False)
        Me.grpRenameFilter.PerformLayout()
        Me.grpOptions.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.grpFindTitles.ResumeLayout(False)
        Me.grpFindTitles.PerformLayout()
        Me.grpBackup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlMsgBox As System.Windows.Forms.Panel
    Friend WithEvents btnMsgBoxLeft As System.Windows.Forms.Button
    Friend WithEvents btnPasswordExit As System.Windows.Forms.Button
    Friend WithEvents lblMsgBox As System.Windows.Forms.Label
    Friend WithEvents btnMsgBoxRight As System.Windows.Forms.Button
    Friend WithEvents btnMsgBoxMid As System.Windows.Forms.Button
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnIcon As System.Windows.Forms.Button
    Friend WithEvents chkNewSpots As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSpotDogFilters As System.Windows.Forms.ComboBox
    Friend WithEvents lblDogspotFilters As System.Windows.Forms.Label
    Friend WithEvents lblNrOfItems As System.Windows.Forms.Label
    Friend WithEvents grpRenameFilter As System.Windows.Forms.GroupBox
    Friend WithEvents lblNewName As System.Windows.Forms.Label
    Friend WithEvents lblOtherFilter As System.Windows.Forms.Label
    Friend WithEvents txtRenSpotnetFilter As System.Windows.Forms.TextBox
    Friend WithEvents btnApplyRename As System.Windows.Forms.Button
    Friend WithEvents btnCloseRename As System.Windows.Forms.Button
    Friend WithEvents cmbOtherFilters As System.Windows.Forms.ComboBox
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnRenameFilter As System.Windows.Forms.Button
    Friend WithEvents lblOptions As System.Windows.Forms.Label
    Friend WithEvents chkCopyMode As System.Windows.Forms.CheckBox
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents lblSignature As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelTitle As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnAddTitle As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblEqual As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnEnableDisable As System.Windows.Forms.Button
    Friend WithEvents IMDBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovieMeterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkPrio As System.Windows.Forms.CheckBox
    Friend WithEvents btnFindTitles As System.Windows.Forms.Button
    Friend WithEvents grpFindTitles As System.Windows.Forms.GroupBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents txtFindTitles As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMsgBoxMsg As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnTrailers2 As System.Windows.Forms.Button
    Friend WithEvents btnTrailers1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnXML As System.Windows.Forms.Button
    Friend WithEvents chkAllwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents grpBackup As System.Windows.Forms.GroupBox
    Friend WithEvents btnMakeBackup As System.Windows.Forms.Button
    Friend WithEvents btnRestoreBackup As System.Windows.Forms.Button
    Friend WithEvents lblBackupResult As System.Windows.Forms.Label

End Class
