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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.rtf_XMLEdit = New System.Windows.Forms.RichTextBox()
        Me.lblValidation = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lbox_Filters = New System.Windows.Forms.ListBox()
        Me.rtf_XMLtmp = New System.Windows.Forms.RichTextBox()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblDogspotFilters = New System.Windows.Forms.Label()
        Me.cmbXMLFiles = New System.Windows.Forms.ComboBox()
        Me.lblNrOfFilters = New System.Windows.Forms.Label()
        Me.btnStripSpaces = New System.Windows.Forms.Button()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.pnlMsgBox = New System.Windows.Forms.Panel()
        Me.lblMsgBoxMsg = New System.Windows.Forms.Label()
        Me.btnMsgBoxRight = New System.Windows.Forms.Button()
        Me.btnMsgBoxMid = New System.Windows.Forms.Button()
        Me.btnMsgBoxLeft = New System.Windows.Forms.Button()
        Me.btnPasswordExit = New System.Windows.Forms.Button()
        Me.lblMsgBox = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblSignature = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlMsgBox.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtf_XMLEdit
        '
        Me.rtf_XMLEdit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtf_XMLEdit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtf_XMLEdit.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtf_XMLEdit.Location = New System.Drawing.Point(8, 0)
        Me.rtf_XMLEdit.Name = "rtf_XMLEdit"
        Me.rtf_XMLEdit.Size = New System.Drawing.Size(954, 55)
        Me.rtf_XMLEdit.TabIndex = 10
        Me.rtf_XMLEdit.Text = ""
        '
        'lblValidation
        '
        Me.lblValidation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValidation.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblValidation.Location = New System.Drawing.Point(89, 10)
        Me.lblValidation.Name = "lblValidation"
        Me.lblValidation.Size = New System.Drawing.Size(832, 25)
        Me.lblValidation.TabIndex = 13
        Me.lblValidation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(928, 9)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lbox_Filters
        '
        Me.lbox_Filters.AllowDrop = True
        Me.lbox_Filters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbox_Filters.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbox_Filters.FormattingEnabled = True
        Me.lbox_Filters.IntegralHeight = False
        Me.lbox_Filters.Location = New System.Drawing.Point(7, 42)
        Me.lbox_Filters.Name = "lbox_Filters"
        Me.lbox_Filters.Size = New System.Drawing.Size(956, 368)
        Me.lbox_Filters.TabIndex = 5
        '
        'rtf_XMLtmp
        '
        Me.rtf_XMLtmp.Location = New System.Drawing.Point(506, 334)
        Me.rtf_XMLtmp.Name = "rtf_XMLtmp"
        Me.rtf_XMLtmp.Size = New System.Drawing.Size(100, 108)
        Me.rtf_XMLtmp.TabIndex = 5
        Me.rtf_XMLtmp.Text = ""
        Me.rtf_XMLtmp.Visible = False
        '
        'btnUp
        '
        Me.btnUp.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnUp.Font = New System.Drawing.Font("Wingdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnUp.Location = New System.Drawing.Point(969, 139)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(33, 30)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "ñ"
        Me.btnUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDown.Font = New System.Drawing.Font("Wingdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnDown.Location = New System.Drawing.Point(969, 175)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(33, 30)
        Me.btnDown.TabIndex = 7
        Me.btnDown.Text = "ò"
        Me.btnDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCopy.Font = New System.Drawing.Font("Wingdings 2", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCopy.Location = New System.Drawing.Point(969, 246)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(33, 30)
        Me.btnCopy.TabIndex = 8
        Me.btnCopy.Text = "Ë"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnRemove.Font = New System.Drawing.Font("Wingdings 2", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRemove.Location = New System.Drawing.Point(969, 282)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(33, 30)
        Me.btnRemove.TabIndex = 9
        Me.btnRemove.Text = "Ò"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblDogspotFilters)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbXMLFiles)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lbox_Filters)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnRemove)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnUp)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnDown)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnCopy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblNrOfFilters)
        Me.SplitContainer1.Panel1MinSize = 227
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnStripSpaces)
        Me.SplitContainer1.Panel2.Controls.Add(Me.rtf_XMLEdit)
        Me.SplitContainer1.Panel2MinSize = 96
        Me.SplitContainer1.Size = New System.Drawing.Size(1008, 524)
        Me.SplitContainer1.SplitterDistance = 410
        Me.SplitContainer1.SplitterWidth = 7
        Me.SplitContainer1.TabIndex = 1
        '
        'lblDogspotFilters
        '
        Me.lblDogspotFilters.AutoSize = True
        Me.lblDogspotFilters.BackColor = System.Drawing.Color.Transparent
        Me.lblDogspotFilters.Location = New System.Drawing.Point(4, 13)
        Me.lblDogspotFilters.Name = "lblDogspotFilters"
        Me.lblDogspotFilters.Size = New System.Drawing.Size(41, 17)
        Me.lblDogspotFilters.TabIndex = 2
        Me.lblDogspotFilters.Text = "XML :"
        '
        'cmbXMLFiles
        '
        Me.cmbXMLFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXMLFiles.FormattingEnabled = True
        Me.cmbXMLFiles.Items.AddRange(New Object() {"filters.xml", "SpotDog.xml"})
        Me.cmbXMLFiles.Location = New System.Drawing.Point(48, 9)
        Me.cmbXMLFiles.Name = "cmbXMLFiles"
        Me.cmbXMLFiles.Size = New System.Drawing.Size(267, 25)
        Me.cmbXMLFiles.Sorted = True
        Me.cmbXMLFiles.TabIndex = 3
        '
        'lblNrOfFilters
        '
        Me.lblNrOfFilters.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNrOfFilters.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNrOfFilters.Location = New System.Drawing.Point(843, 13)
        Me.lblNrOfFilters.Name = "lblNrOfFilters"
        Me.lblNrOfFilters.Size = New System.Drawing.Size(136, 17)
        Me.lblNrOfFilters.TabIndex = 4
        Me.lblNrOfFilters.Text = "Number of items: 0"
        Me.lblNrOfFilters.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnStripSpaces
        '
        Me.btnStripSpaces.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStripSpaces.Location = New System.Drawing.Point(6, 62)
        Me.btnStripSpaces.Name = "btnStripSpaces"
        Me.btnStripSpaces.Size = New System.Drawing.Size(110, 26)
        Me.btnStripSpaces.TabIndex = 11
        Me.btnStripSpaces.Text = "Strip spaces"
        Me.btnStripSpaces.UseVisualStyleBackColor = True
        '
        'btnReload
        '
        Me.btnReload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReload.Location = New System.Drawing.Point(7, 9)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(75, 26)
        Me.btnReload.TabIndex = 12
        Me.btnReload.Text = "Reload"
        Me.btnReload.UseVisualStyleBackColor = True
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
        Me.pnlMsgBox.Location = New System.Drawing.Point(15, 49)
        Me.pnlMsgBox.Name = "pnlMsgBox"
        Me.pnlMsgBox.Size = New System.Drawing.Size(300, 150)
        Me.pnlMsgBox.TabIndex = 15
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
        Me.lblMsgBoxMsg.TabIndex = 18
        Me.lblMsgBoxMsg.Text = "Text"
        Me.lblMsgBoxMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMsgBoxRight
        '
        Me.btnMsgBoxRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMsgBoxRight.Location = New System.Drawing.Point(217, 116)
        Me.btnMsgBoxRight.Name = "btnMsgBoxRight"
        Me.btnMsgBoxRight.Size = New System.Drawing.Size(75, 26)
        Me.btnMsgBoxRight.TabIndex = 21
        Me.btnMsgBoxRight.Text = "Right"
        Me.btnMsgBoxRight.UseVisualStyleBackColor = True
        '
        'btnMsgBoxMid
        '
        Me.btnMsgBoxMid.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnMsgBoxMid.Location = New System.Drawing.Point(112, 116)
        Me.btnMsgBoxMid.Name = "btnMsgBoxMid"
        Me.btnMsgBoxMid.Size = New System.Drawing.Size(75, 26)
        Me.btnMsgBoxMid.TabIndex = 20
        Me.btnMsgBoxMid.Text = "Mid"
        Me.btnMsgBoxMid.UseVisualStyleBackColor = True
        '
        'btnMsgBoxLeft
        '
        Me.btnMsgBoxLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMsgBoxLeft.Location = New System.Drawing.Point(6, 116)
        Me.btnMsgBoxLeft.Name = "btnMsgBoxLeft"
        Me.btnMsgBoxLeft.Size = New System.Drawing.Size(75, 26)
        Me.btnMsgBoxLeft.TabIndex = 19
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
        Me.btnPasswordExit.TabIndex = 17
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
        Me.lblMsgBox.TabIndex = 16
        Me.lblMsgBox.Text = "Label"
        Me.lblMsgBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.Controls.Add(Me.btnSave)
        Me.pnlBottom.Controls.Add(Me.lblSignature)
        Me.pnlBottom.Controls.Add(Me.btnReload)
        Me.pnlBottom.Controls.Add(Me.lblValidation)
        Me.pnlBottom.Location = New System.Drawing.Point(-1, 521)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1010, 42)
        Me.pnlBottom.TabIndex = 47
        '
        'lblSignature
        '
        Me.lblSignature.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSignature.AutoSize = True
        Me.lblSignature.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignature.ForeColor = System.Drawing.Color.Silver
        Me.lblSignature.Location = New System.Drawing.Point(969, 30)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.Size = New System.Drawing.Size(42, 12)
        Me.lblSignature.TabIndex = 22
        Me.lblSignature.Text = "NightOwl"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1008, 562)
        Me.Controls.Add(Me.pnlMsgBox)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.rtf_XMLtmp)
        Me.Controls.Add(Me.pnlBottom)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 480)
        Me.Name = "Form1"
        Me.Text = "SpotDog v0.9.7 XMLEditor"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlMsgBox.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtf_XMLEdit As System.Windows.Forms.RichTextBox
    Friend WithEvents lblValidation As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lbox_Filters As System.Windows.Forms.ListBox
    Friend WithEvents rtf_XMLtmp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnStripSpaces As Button
    Friend WithEvents btnReload As System.Windows.Forms.Button
    Friend WithEvents lblNrOfFilters As Label
    Friend WithEvents pnlMsgBox As Panel
    Friend WithEvents lblMsgBoxMsg As Label
    Friend WithEvents btnMsgBoxRight As Button
    Friend WithEvents btnMsgBoxMid As Button
    Friend WithEvents btnMsgBoxLeft As Button
    Friend WithEvents btnPasswordExit As Button
    Friend WithEvents lblMsgBox As Label
    Friend WithEvents pnlBottom As Panel
    Friend WithEvents lblDogspotFilters As Label
    Friend WithEvents cmbXMLFiles As ComboBox
    Friend WithEvents lblSignature As Label
End Class
