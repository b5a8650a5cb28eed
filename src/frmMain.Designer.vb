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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.cmdRevert = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdOpen = New System.Windows.Forms.Button
        Me.ctlLogo = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ctlDark = New System.Windows.Forms.Button
        Me.ctlLight = New System.Windows.Forms.Button
        Me.rdoColour2 = New System.Windows.Forms.RadioButton
        Me.rdoColour = New System.Windows.Forms.RadioButton
        Me.rdoBlackWhite = New System.Windows.Forms.RadioButton
        Me.chkDebug = New System.Windows.Forms.CheckBox
        Me.cmdDo = New System.Windows.Forms.Button
        Me.ctlIcon2 = New System.Windows.Forms.PictureBox
        Me.ctlIcon1 = New System.Windows.Forms.PictureBox
        Me.ctlIcon3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.ctlSizeBar = New System.Windows.Forms.TrackBar
        Me.tipTool = New System.Windows.Forms.ToolTip(Me.components)
        Me.openFile = New System.Windows.Forms.OpenFileDialog
        Me.colourPicker = New System.Windows.Forms.ColorDialog
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.ctlImage = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        CType(Me.ctlLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.ctlIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlIcon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlIcon3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlSizeBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctlImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdCopy)
        Me.Panel1.Controls.Add(Me.cmdRevert)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.cmdOpen)
        Me.Panel1.Controls.Add(Me.ctlLogo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(545, 71)
        Me.Panel1.TabIndex = 0
        '
        'cmdCopy
        '
        Me.cmdCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.cmdCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdCopy.Enabled = False
        Me.cmdCopy.Image = My.Resources.Resources.move_32
        Me.cmdCopy.Location = New System.Drawing.Point(72, 12)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(54, 41)
        Me.cmdCopy.TabIndex = 4
        Me.tipTool.SetToolTip(Me.cmdCopy, "click to copy this image into your clipboard")
        Me.cmdCopy.UseVisualStyleBackColor = False
        '
        'cmdRevert
        '
        Me.cmdRevert.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.cmdRevert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdRevert.Enabled = False
        Me.cmdRevert.Image = My.Resources.Resources.ref_32
        Me.cmdRevert.Location = New System.Drawing.Point(132, 12)
        Me.cmdRevert.Name = "cmdRevert"
        Me.cmdRevert.Size = New System.Drawing.Size(54, 41)
        Me.cmdRevert.TabIndex = 3
        Me.tipTool.SetToolTip(Me.cmdRevert, "click to undo all changes")
        Me.cmdRevert.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdSave.Enabled = False
        Me.cmdSave.Image = My.Resources.Resources.save_32
        Me.cmdSave.Location = New System.Drawing.Point(192, 12)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(54, 41)
        Me.cmdSave.TabIndex = 4
        Me.tipTool.SetToolTip(Me.cmdSave, "click to save this image in its original folder")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.cmdOpen.BackgroundImage = My.Resources.Resources.open_32
        Me.cmdOpen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdOpen.Location = New System.Drawing.Point(12, 12)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(54, 41)
        Me.cmdOpen.TabIndex = 1
        Me.tipTool.SetToolTip(Me.cmdOpen, "click to import an image...")
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'ctlLogo
        '
        Me.ctlLogo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ctlLogo.BackgroundImage = My.Resources.Resources.Logo1
        Me.ctlLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ctlLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ctlLogo.Location = New System.Drawing.Point(400, 2)
        Me.ctlLogo.Name = "ctlLogo"
        Me.ctlLogo.Size = New System.Drawing.Size(149, 66)
        Me.ctlLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ctlLogo.TabIndex = 0
        Me.ctlLogo.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ctlDark)
        Me.Panel2.Controls.Add(Me.ctlLight)
        Me.Panel2.Controls.Add(Me.rdoColour2)
        Me.Panel2.Controls.Add(Me.rdoColour)
        Me.Panel2.Controls.Add(Me.rdoBlackWhite)
        Me.Panel2.Controls.Add(Me.chkDebug)
        Me.Panel2.Controls.Add(Me.cmdDo)
        Me.Panel2.Controls.Add(Me.ctlIcon2)
        Me.Panel2.Controls.Add(Me.ctlIcon1)
        Me.Panel2.Controls.Add(Me.ctlIcon3)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.ctlSizeBar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 293)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(545, 81)
        Me.Panel2.TabIndex = 1
        '
        'ctlDark
        '
        Me.ctlDark.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctlDark.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.ctlDark.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ctlDark.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ctlDark.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ctlDark.Location = New System.Drawing.Point(229, 3)
        Me.ctlDark.Name = "ctlDark"
        Me.ctlDark.Size = New System.Drawing.Size(15, 49)
        Me.ctlDark.TabIndex = 15
        Me.tipTool.SetToolTip(Me.ctlDark, "click to change the line colour")
        Me.ctlDark.UseVisualStyleBackColor = False
        '
        'ctlLight
        '
        Me.ctlLight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctlLight.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctlLight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ctlLight.Location = New System.Drawing.Point(187, 19)
        Me.ctlLight.Name = "ctlLight"
        Me.ctlLight.Size = New System.Drawing.Size(77, 41)
        Me.ctlLight.TabIndex = 8
        Me.tipTool.SetToolTip(Me.ctlLight, "click to change the background colour")
        Me.ctlLight.UseVisualStyleBackColor = False
        '
        'rdoColour2
        '
        Me.rdoColour2.AutoSize = True
        Me.rdoColour2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoColour2.Location = New System.Drawing.Point(134, 66)
        Me.rdoColour2.Name = "rdoColour2"
        Me.rdoColour2.Size = New System.Drawing.Size(14, 13)
        Me.rdoColour2.TabIndex = 20
        Me.rdoColour2.UseVisualStyleBackColor = True
        '
        'rdoColour
        '
        Me.rdoColour.AutoSize = True
        Me.rdoColour.Checked = True
        Me.rdoColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoColour.Location = New System.Drawing.Point(81, 66)
        Me.rdoColour.Name = "rdoColour"
        Me.rdoColour.Size = New System.Drawing.Size(14, 13)
        Me.rdoColour.TabIndex = 24
        Me.rdoColour.TabStop = True
        Me.rdoColour.UseVisualStyleBackColor = True
        '
        'rdoBlackWhite
        '
        Me.rdoBlackWhite.AutoSize = True
        Me.rdoBlackWhite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoBlackWhite.Location = New System.Drawing.Point(28, 66)
        Me.rdoBlackWhite.Name = "rdoBlackWhite"
        Me.rdoBlackWhite.Size = New System.Drawing.Size(14, 13)
        Me.rdoBlackWhite.TabIndex = 22
        Me.rdoBlackWhite.UseVisualStyleBackColor = True
        '
        'chkDebug
        '
        Me.chkDebug.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDebug.AutoSize = True
        Me.chkDebug.Location = New System.Drawing.Point(530, 67)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(15, 14)
        Me.chkDebug.TabIndex = 16
        Me.chkDebug.UseVisualStyleBackColor = True
        Me.chkDebug.Visible = False
        '
        'cmdDo
        '
        Me.cmdDo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDo.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.cmdDo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdDo.Enabled = False
        Me.cmdDo.Image = My.Resources.Resources.wiz_32
        Me.cmdDo.Location = New System.Drawing.Point(450, 6)
        Me.cmdDo.Name = "cmdDo"
        Me.cmdDo.Size = New System.Drawing.Size(83, 66)
        Me.cmdDo.TabIndex = 3
        Me.tipTool.SetToolTip(Me.cmdDo, "click to Panchromate the image")
        Me.cmdDo.UseVisualStyleBackColor = False
        '
        'ctlIcon2
        '
        Me.ctlIcon2.BackgroundImage = My.Resources.Resources.MultiColour
        Me.ctlIcon2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ctlIcon2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ctlIcon2.Location = New System.Drawing.Point(57, -3)
        Me.ctlIcon2.Name = "ctlIcon2"
        Me.ctlIcon2.Size = New System.Drawing.Size(57, 96)
        Me.ctlIcon2.TabIndex = 26
        Me.ctlIcon2.TabStop = False
        Me.tipTool.SetToolTip(Me.ctlIcon2, "Standard. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use to produce outlines from any bitmap.")
        '
        'ctlIcon1
        '
        Me.ctlIcon1.BackgroundImage = My.Resources.Resources.BiColour
        Me.ctlIcon1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ctlIcon1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ctlIcon1.Location = New System.Drawing.Point(3, -2)
        Me.ctlIcon1.Name = "ctlIcon1"
        Me.ctlIcon1.Size = New System.Drawing.Size(63, 95)
        Me.ctlIcon1.TabIndex = 23
        Me.ctlIcon1.TabStop = False
        Me.tipTool.SetToolTip(Me.ctlIcon1, "Simple. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use to outline bitmaps of only a few colours and shapes.")
        '
        'ctlIcon3
        '
        Me.ctlIcon3.BackgroundImage = My.Resources.Resources.MultiTone
        Me.ctlIcon3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ctlIcon3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ctlIcon3.Location = New System.Drawing.Point(110, -3)
        Me.ctlIcon3.Name = "ctlIcon3"
        Me.ctlIcon3.Size = New System.Drawing.Size(63, 96)
        Me.ctlIcon3.TabIndex = 27
        Me.ctlIcon3.TabStop = False
        Me.tipTool.SetToolTip(Me.ctlIcon3, "Detailed. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use for bitmaps where a lot of outline detail is required.")
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.edit_16
        Me.PictureBox4.Location = New System.Drawing.Point(212, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(25, 23)
        Me.PictureBox4.TabIndex = 29
        Me.PictureBox4.TabStop = False
        '
        'ctlSizeBar
        '
        Me.ctlSizeBar.LargeChange = 1
        Me.ctlSizeBar.Location = New System.Drawing.Point(187, 51)
        Me.ctlSizeBar.Maximum = 5
        Me.ctlSizeBar.Minimum = 1
        Me.ctlSizeBar.Name = "ctlSizeBar"
        Me.ctlSizeBar.Size = New System.Drawing.Size(79, 45)
        Me.ctlSizeBar.TabIndex = 28
        Me.ctlSizeBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.tipTool.SetToolTip(Me.ctlSizeBar, "click to change the outline size.")
        Me.ctlSizeBar.Value = 1
        '
        'tipTool
        '
        Me.tipTool.AutoPopDelay = 5000
        Me.tipTool.InitialDelay = 100
        Me.tipTool.ReshowDelay = 100
        '
        'colourPicker
        '
        Me.colourPicker.AnyColor = True
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 1000
        '
        'ctlImage
        '
        Me.ctlImage.AllowDrop = True
        Me.ctlImage.BackgroundImage = My.Resources.Resources.picts_32
        Me.ctlImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ctlImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ctlImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlImage.Location = New System.Drawing.Point(0, 71)
        Me.ctlImage.Name = "ctlImage"
        Me.ctlImage.Size = New System.Drawing.Size(545, 222)
        Me.ctlImage.TabIndex = 2
        Me.ctlImage.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(545, 374)
        Me.Controls.Add(Me.ctlImage)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(519, 405)
        Me.Name = "frmMain"
        Me.Text = "Panchromatic v1                www.imagetools.example"
        Me.Panel1.ResumeLayout(False)
        CType(Me.ctlLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.ctlIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlIcon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlIcon3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlSizeBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctlImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ctlLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDo As System.Windows.Forms.Button
    Friend WithEvents ctlImage As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRevert As System.Windows.Forms.Button
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents tipTool As System.Windows.Forms.ToolTip
    Friend WithEvents ctlLight As System.Windows.Forms.Button
    Friend WithEvents openFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents colourPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents ctlDark As System.Windows.Forms.Button
    Friend WithEvents chkDebug As System.Windows.Forms.CheckBox
    Friend WithEvents rdoColour2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoColour As System.Windows.Forms.RadioButton
    Friend WithEvents ctlIcon1 As System.Windows.Forms.PictureBox
    Friend WithEvents rdoBlackWhite As System.Windows.Forms.RadioButton
    Friend WithEvents ctlIcon3 As System.Windows.Forms.PictureBox
    Friend WithEvents ctlIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents ctlSizeBar As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox

End Class
