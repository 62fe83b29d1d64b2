<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CharacterMapForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CharGrid = New System.Windows.Forms.DataGridView
        Me.lblFont = New System.Windows.Forms.Label
        Me.cboFonts = New System.Windows.Forms.ComboBox
        Me.pHolder = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblChar = New System.Windows.Forms.Label
        Me.lblSize = New System.Windows.Forms.Label
        Me.sBar1 = New System.Windows.Forms.HScrollBar
        Me.lblForecolor = New System.Windows.Forms.Label
        Me.pFontColor = New System.Windows.Forms.Panel
        Me.gCharCodes = New System.Windows.Forms.GroupBox
        Me.lblDec = New System.Windows.Forms.Label
        Me.lblHex = New System.Windows.Forms.Label
        Me.lblOct = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tLablKey = New System.Windows.Forms.ToolStripStatusLabel
        Me.pBackcolor = New System.Windows.Forms.Panel
        Me.lblBackcolor = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblHtml = New System.Windows.Forms.Label
        Me.txtHtml = New System.Windows.Forms.TextBox
        Me.txtOct = New System.Windows.Forms.TextBox
        Me.txtHex = New System.Windows.Forms.TextBox
        Me.txtDec = New System.Windows.Forms.TextBox
        Me.ImgCpy4 = New System.Windows.Forms.PictureBox
        Me.ImgCpy3 = New System.Windows.Forms.PictureBox
        Me.ImgCpy2 = New System.Windows.Forms.PictureBox
        Me.ImgCpy1 = New System.Windows.Forms.PictureBox
        Me.txtChars = New System.Windows.Forms.RichTextBox
        Me.cmdCopyChars = New System.Windows.Forms.Button
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.gChars = New System.Windows.Forms.GroupBox
        Me.ImgCopyname = New System.Windows.Forms.PictureBox
        Me.ImgSave = New System.Windows.Forms.PictureBox
        Me.btnInsert = New System.Windows.Forms.Button
        CType(Me.CharGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pHolder.SuspendLayout()
        Me.gCharCodes.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ImgCpy4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCpy3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCpy2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCpy1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gChars.SuspendLayout()
        CType(Me.ImgCopyname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CharGrid
        '
        Me.CharGrid.AllowUserToAddRows = False
        Me.CharGrid.AllowUserToDeleteRows = False
        Me.CharGrid.AllowUserToResizeColumns = False
        Me.CharGrid.AllowUserToResizeRows = False
        Me.CharGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CharGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Raised
        Me.CharGrid.Location = New System.Drawing.Point(0, 0)
        Me.CharGrid.Name = "CharGrid"
        Me.CharGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.CharGrid.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Raised
        Me.CharGrid.Size = New System.Drawing.Size(260, 260)
        Me.CharGrid.TabIndex = 0
        '
        'lblFont
        '
        Me.lblFont.Location = New System.Drawing.Point(272, 10)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(172, 18)
        Me.lblFont.TabIndex = 1
        Me.lblFont.Text = "Font"
        '
        'cboFonts
        '
        Me.cboFonts.Location = New System.Drawing.Point(272, 32)
        Me.cboFonts.Name = "cboFonts"
        Me.cboFonts.Size = New System.Drawing.Size(172, 21)
        Me.cboFonts.TabIndex = 2
        '
        'pHolder
        '
        Me.pHolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pHolder.Controls.Add(Me.CharGrid)
        Me.pHolder.Location = New System.Drawing.Point(8, 10)
        Me.pHolder.Name = "pHolder"
        Me.pHolder.Size = New System.Drawing.Size(261, 261)
        Me.pHolder.TabIndex = 4
        '
        'ToolTip1
        '
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(272, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(36, 32)
        Me.Label1.TabIndex = 5
        '
        'lblChar
        '
        Me.lblChar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChar.Location = New System.Drawing.Point(315, 62)
        Me.lblChar.Name = "lblChar"
        Me.lblChar.Size = New System.Drawing.Size(36, 21)
        Me.lblChar.TabIndex = 6
        Me.lblChar.Text = "A"
        '
        'lblSize
        '
        Me.lblSize.Location = New System.Drawing.Point(392, 66)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(52, 16)
        Me.lblSize.TabIndex = 7
        Me.lblSize.Text = "96Í96"
        '
        'sBar1
        '
        Me.sBar1.LargeChange = 25
        Me.sBar1.Location = New System.Drawing.Point(272, 103)
        Me.sBar1.Name = "sBar1"
        Me.sBar1.Size = New System.Drawing.Size(172, 17)
        Me.sBar1.SmallChange = 5
        Me.sBar1.TabIndex = 8
        Me.sBar1.Value = 25
        '
        'lblForecolor
        '
        Me.lblForecolor.Location = New System.Drawing.Point(273, 136)
        Me.lblForecolor.Name = "lblForecolor"
        Me.lblForecolor.Size = New System.Drawing.Size(68, 18)
        Me.lblForecolor.TabIndex = 14
        Me.lblForecolor.Text = "Forecolor"
        '
        'pFontColor
        '
        Me.pFontColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pFontColor.Location = New System.Drawing.Point(352, 136)
        Me.pFontColor.Name = "pFontColor"
        Me.pFontColor.Size = New System.Drawing.Size(92, 17)
        Me.pFontColor.TabIndex = 16
        '
        'gCharCodes
        '
        Me.gCharCodes.Controls.Add(Me.lblDec)
        Me.gCharCodes.Controls.Add(Me.lblHex)
        Me.gCharCodes.Controls.Add(Me.lblOct)
        Me.gCharCodes.Location = New System.Drawing.Point(8, 273)
        Me.gCharCodes.Name = "gCharCodes"
        Me.gCharCodes.Size = New System.Drawing.Size(436, 52)
        Me.gCharCodes.TabIndex = 17
        Me.gCharCodes.TabStop = False
        '
        'lblDec
        '
        Me.lblDec.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblDec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDec.Location = New System.Drawing.Point(0, 20)
        Me.lblDec.Name = "lblDec"
        Me.lblDec.Size = New System.Drawing.Size(172, 15)
        Me.lblDec.TabIndex = 2
        Me.lblDec.Text = "Dec:# "
        '
        'lblHex
        '
        Me.lblHex.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblHex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHex.Location = New System.Drawing.Point(0, 8)
        Me.lblHex.Name = "lblHex"
        Me.lblHex.Size = New System.Drawing.Size(172, 14)
        Me.lblHex.TabIndex = 1
        Me.lblHex.Text = "Hex:# "
        '
        'lblOct
        '
        Me.lblOct.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblOct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblOct.Location = New System.Drawing.Point(0, 33)
        Me.lblOct.Name = "lblOct"
        Me.lblOct.Size = New System.Drawing.Size(172, 15)
        Me.lblOct.TabIndex = 0
        Me.lblOct.Text = "Oct: # "
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tLablKey})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 596)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(665, 22)
        Me.StatusStrip1.TabIndex = 21
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tLablKey
        '
        Me.tLablKey.Name = "tLablKey"
        Me.tLablKey.Size = New System.Drawing.Size(0, 17)
        '
        'pBackcolor
        '
        Me.pBackcolor.BackColor = System.Drawing.Color.White
        Me.pBackcolor.Location = New System.Drawing.Point(352, 166)
        Me.pBackcolor.Name = "pBackcolor"
        Me.pBackcolor.Size = New System.Drawing.Size(92, 17)
        Me.pBackcolor.TabIndex = 24
        '
        'lblBackcolor
        '
        Me.lblBackcolor.Location = New System.Drawing.Point(273, 166)
        Me.lblBackcolor.Name = "lblBackcolor"
        Me.lblBackcolor.Size = New System.Drawing.Size(68, 18)
        Me.lblBackcolor.TabIndex = 23
        Me.lblBackcolor.Text = "Backcolor"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblHtml)
        Me.GroupBox2.Controls.Add(Me.txtHtml)
        Me.GroupBox2.Controls.Add(Me.txtOct)
        Me.GroupBox2.Controls.Add(Me.txtHex)
        Me.GroupBox2.Controls.Add(Me.txtDec)
        Me.GroupBox2.Controls.Add(Me.ImgCpy4)
        Me.GroupBox2.Controls.Add(Me.ImgCpy3)
        Me.GroupBox2.Controls.Add(Me.ImgCpy2)
        Me.GroupBox2.Controls.Add(Me.ImgCpy1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 333)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(436, 136)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        '
        'lblHtml
        '
        Me.lblHtml.Location = New System.Drawing.Point(8, 90)
        Me.lblHtml.Name = "lblHtml"
        Me.lblHtml.Size = New System.Drawing.Size(44, 21)
        Me.lblHtml.TabIndex = 35
        Me.lblHtml.Text = "Html:"
        Me.lblHtml.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHtml
        '
        Me.txtHtml.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHtml.Location = New System.Drawing.Point(52, 90)
        Me.txtHtml.Name = "txtHtml"
        Me.txtHtml.ReadOnly = True
        Me.txtHtml.Size = New System.Drawing.Size(176, 18)
        Me.txtHtml.TabIndex = 34
        '
        'txtOct
        '
        Me.txtOct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOct.Location = New System.Drawing.Point(89, 20)
        Me.txtOct.Name = "txtOct"
        Me.txtOct.ReadOnly = True
        Me.txtOct.Size = New System.Drawing.Size(340, 19)
        Me.txtOct.TabIndex = 33
        '
        'txtHex
        '
        Me.txtHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHex.Location = New System.Drawing.Point(89, 48)
        Me.txtHex.Name = "txtHex"
        Me.txtHex.ReadOnly = True
        Me.txtHex.Size = New System.Drawing.Size(340, 19)
        Me.txtHex.TabIndex = 32
        '
        'txtDec
        '
        Me.txtDec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDec.Location = New System.Drawing.Point(89, 76)
        Me.txtDec.Name = "txtDec"
        Me.txtDec.ReadOnly = True
        Me.txtDec.Size = New System.Drawing.Size(340, 19)
        Me.txtDec.TabIndex = 31
        '
        'ImgCpy4
        '
        Me.ImgCpy4.BackColor = System.Drawing.SystemColors.Control
        Me.ImgCpy4.ErrorImage = Nothing
        Me.ImgCpy4.Image = Nothing
        Me.ImgCpy4.InitialImage = Nothing
        Me.ImgCpy4.Location = New System.Drawing.Point(8, 76)
        Me.ImgCpy4.Name = "ImgCpy4"
        Me.ImgCpy4.Size = New System.Drawing.Size(16, 16)
        Me.ImgCpy4.TabIndex = 24
        Me.ImgCpy4.TabStop = False
        '
        'ImgCpy3
        '
        Me.ImgCpy3.BackColor = System.Drawing.SystemColors.Control
        Me.ImgCpy3.ErrorImage = Nothing
        Me.ImgCpy3.Image = Nothing
        Me.ImgCpy3.InitialImage = Nothing
        Me.ImgCpy3.Location = New System.Drawing.Point(8, 48)
        Me.ImgCpy3.Name = "ImgCpy3"
        Me.ImgCpy3.Size = New System.Drawing.Size(16, 16)
        Me.ImgCpy3.TabIndex = 23
        Me.ImgCpy3.TabStop = False
        '
        'ImgCpy2
        '
        Me.ImgCpy2.BackColor = System.Drawing.SystemColors.Control
        Me.ImgCpy2.ErrorImage = Nothing
        Me.ImgCpy2.Image = Nothing
        Me.ImgCpy2.InitialImage = Nothing
        Me.ImgCpy2.Location = New System.Drawing.Point(8, 20)
        Me.ImgCpy2.Name = "ImgCpy2"
        Me.ImgCpy2.Size = New System.Drawing.Size(16, 16)
        Me.ImgCpy2.TabIndex = 22
        Me.ImgCpy2.TabStop = False
        '
        'ImgCpy1
        '
        Me.ImgCpy1.BackColor = System.Drawing.SystemColors.Control
        Me.ImgCpy1.ErrorImage = Nothing
        Me.ImgCpy1.Image = Nothing
        Me.ImgCpy1.InitialImage = Nothing
        Me.ImgCpy1.Location = New System.Drawing.Point(8, 9)
        Me.ImgCpy1.Name = "ImgCpy1"
        Me.ImgCpy1.Size = New System.Drawing.Size(16, 16)
        Me.ImgCpy1.TabIndex = 21
        Me.ImgCpy1.TabStop = False
        '
        'txtChars
        '
        Me.txtChars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChars.Location = New System.Drawing.Point(89, 19)
        Me.txtChars.Name = "txtChars"
        Me.txtChars.Size = New System.Drawing.Size(339, 51)
        Me.txtChars.TabIndex = 25
        Me.txtChars.Text = ""
        Me.txtChars.WordWrap = False
        '
        'cmdCopyChars
        '
        Me.cmdCopyChars.Location = New System.Drawing.Point(369, 76)
        Me.cmdCopyChars.Name = "cmdCopyChars"
        Me.cmdCopyChars.Size = New System.Drawing.Size(83, 20)
        Me.cmdCopyChars.TabIndex = 28
        Me.cmdCopyChars.Text = "COPY"
        '
        'cmdSelect
        '
        Me.cmdSelect.Location = New System.Drawing.Point(283, 76)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(83, 20)
        Me.cmdSelect.TabIndex = 27
        Me.cmdSelect.Text = "SELECT ALL"
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(197, 76)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(83, 20)
        Me.cmdClear.TabIndex = 26
        Me.cmdClear.Text = "CLEAR"
        '
        'gChars
        '
        Me.gChars.Controls.Add(Me.txtChars)
        Me.gChars.Controls.Add(Me.cmdCopyChars)
        Me.gChars.Controls.Add(Me.cmdSelect)
        Me.gChars.Controls.Add(Me.cmdClear)
        Me.gChars.Location = New System.Drawing.Point(8, 474)
        Me.gChars.Name = "gChars"
        Me.gChars.Size = New System.Drawing.Size(457, 100)
        Me.gChars.TabIndex = 20
        Me.gChars.TabStop = False
        '
        'ImgCopyname
        '
        Me.ImgCopyname.BackColor = System.Drawing.SystemColors.Control
        Me.ImgCopyname.Image = Nothing
        Me.ImgCopyname.InitialImage = Nothing
        Me.ImgCopyname.Location = New System.Drawing.Point(595, 551)
        Me.ImgCopyname.Name = "ImgCopyname"
        Me.ImgCopyname.Size = New System.Drawing.Size(16, 16)
        Me.ImgCopyname.TabIndex = 26
        Me.ImgCopyname.TabStop = False
        '
        'ImgSave
        '
        Me.ImgSave.BackColor = System.Drawing.SystemColors.Control
        Me.ImgSave.Image = Nothing
        Me.ImgSave.InitialImage = Nothing
        Me.ImgSave.Location = New System.Drawing.Point(627, 551)
        Me.ImgSave.Name = "ImgSave"
        Me.ImgSave.Size = New System.Drawing.Size(16, 16)
        Me.ImgSave.TabIndex = 27
        Me.ImgSave.TabStop = False
        '
        'btnInsert
        '
        Me.btnInsert.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnInsert.Location = New System.Drawing.Point(474, 543)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(89, 31)
        Me.btnInsert.TabIndex = 28
        Me.btnInsert.Text = "Insert"
        Me.btnInsert.UseVisualStyleBackColor = False
        '
        'CharacterMapForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(665, 618)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.ImgSave)
        Me.Controls.Add(Me.ImgCopyname)
        Me.Controls.Add(Me.gChars)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.gCharCodes)
        Me.Controls.Add(Me.pFontColor)
        Me.Controls.Add(Me.lblForecolor)
        Me.Controls.Add(Me.sBar1)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.lblChar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pHolder)
        Me.Controls.Add(Me.cboFonts)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.pBackcolor)
        Me.Controls.Add(Me.lblBackcolor)
        Me.Name = "CharacterMapForm"
        Me.Text = "Character Map"
        CType(Me.CharGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pHolder.ResumeLayout(False)
        Me.gCharCodes.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ImgCpy4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCpy3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCpy2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCpy1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gChars.ResumeLayout(False)
        CType(Me.ImgCopyname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CharGrid As System.Windows.Forms.DataGridView
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents cboFonts As System.Windows.Forms.ComboBox
    Friend WithEvents pHolder As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblChar As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents sBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents lblForecolor As System.Windows.Forms.Label
    Friend WithEvents pFontColor As System.Windows.Forms.Panel
    Friend WithEvents gCharCodes As System.Windows.Forms.GroupBox
    Friend WithEvents lblDec As System.Windows.Forms.Label
    Friend WithEvents lblHex As System.Windows.Forms.Label
    Friend WithEvents lblOct As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents pBackcolor As System.Windows.Forms.Panel
    Friend WithEvents lblBackcolor As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHtml As System.Windows.Forms.Label
    Friend WithEvents txtHtml As System.Windows.Forms.TextBox
    Friend WithEvents txtOct As System.Windows.Forms.TextBox
    Friend WithEvents txtHex As System.Windows.Forms.TextBox
    Friend WithEvents txtDec As System.Windows.Forms.TextBox
    Friend WithEvents ImgCpy4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgCpy3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgCpy2 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgCpy1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtChars As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdCopyChars As System.Windows.Forms.Button
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents gChars As System.Windows.Forms.GroupBox
    Friend WithEvents tLablKey As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImgCopyname As System.Windows.Forms.PictureBox
    Friend WithEvents ImgSave As System.Windows.Forms.PictureBox
    Friend WithEvents btnInsert As System.Windows.Forms.Button
End Class
