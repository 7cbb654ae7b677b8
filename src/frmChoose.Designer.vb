<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChoose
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChoose))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbSurat = New System.Windows.Forms.ComboBox()
        Me.cbFrom = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbTo = New System.Windows.Forms.ComboBox()
        Me.cbPage = New System.Windows.Forms.ComboBox()
        Me.chPage = New System.Windows.Forms.CheckBox()
        Me.cbSwitch = New System.Windows.Forms.CheckBox()
        Me.cbNl = New System.Windows.Forms.CheckBox()
        Me.lstSurat = New System.Windows.Forms.CheckedListBox()
        Me.btOK = New System.Windows.Forms.Button()
        Me.cbAV = New System.Windows.Forms.CheckBox()
        Me.chTranslation = New System.Windows.Forms.CheckBox()
        Me.chQuran = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Surah"
        '
        'cbSurat
        '
        Me.cbSurat.FormattingEnabled = True
        Me.cbSurat.Location = New System.Drawing.Point(59, 13)
        Me.cbSurat.Name = "cbSurat"
        Me.cbSurat.Size = New System.Drawing.Size(191, 21)
        Me.cbSurat.TabIndex = 1
        '
        'cbFrom
        '
        Me.cbFrom.Enabled = False
        Me.cbFrom.FormattingEnabled = True
        Me.cbFrom.Location = New System.Drawing.Point(59, 40)
        Me.cbFrom.Name = "cbFrom"
        Me.cbFrom.Size = New System.Drawing.Size(62, 21)
        Me.cbFrom.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ayat"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(135, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "To"
        '
        'cbTo
        '
        Me.cbTo.FormattingEnabled = True
        Me.cbTo.Location = New System.Drawing.Point(161, 38)
        Me.cbTo.Name = "cbTo"
        Me.cbTo.Size = New System.Drawing.Size(56, 21)
        Me.cbTo.TabIndex = 5
        '
        'cbPage
        '
        Me.cbPage.Enabled = False
        Me.cbPage.FormattingEnabled = True
        Me.cbPage.Location = New System.Drawing.Point(38, 29)
        Me.cbPage.Name = "cbPage"
        Me.cbPage.Size = New System.Drawing.Size(68, 21)
        Me.cbPage.TabIndex = 7
        '
        'chPage
        '
        Me.chPage.AutoSize = True
        Me.chPage.Location = New System.Drawing.Point(38, 8)
        Me.chPage.Name = "chPage"
        Me.chPage.Size = New System.Drawing.Size(68, 17)
        Me.chPage.TabIndex = 8
        Me.chPage.Text = "Page No"
        Me.chPage.UseVisualStyleBackColor = True
        '
        'cbSwitch
        '
        Me.cbSwitch.AutoSize = True
        Me.cbSwitch.Location = New System.Drawing.Point(192, 75)
        Me.cbSwitch.Name = "cbSwitch"
        Me.cbSwitch.Size = New System.Drawing.Size(58, 17)
        Me.cbSwitch.TabIndex = 1
        Me.cbSwitch.Text = "Switch"
        Me.cbSwitch.UseVisualStyleBackColor = True
        '
        'cbNl
        '
        Me.cbNl.AutoSize = True
        Me.cbNl.Location = New System.Drawing.Point(12, 75)
        Me.cbNl.Name = "cbNl"
        Me.cbNl.Size = New System.Drawing.Size(71, 17)
        Me.cbNl.TabIndex = 0
        Me.cbNl.Text = "New Line"
        Me.cbNl.UseVisualStyleBackColor = True
        '
        'lstSurat
        '
        Me.lstSurat.CheckOnClick = True
        Me.lstSurat.FormattingEnabled = True
        Me.lstSurat.Location = New System.Drawing.Point(12, 98)
        Me.lstSurat.Name = "lstSurat"
        Me.lstSurat.Size = New System.Drawing.Size(238, 79)
        Me.lstSurat.TabIndex = 10
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(150, 188)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(100, 32)
        Me.btOK.TabIndex = 12
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'cbAV
        '
        Me.cbAV.AutoSize = True
        Me.cbAV.Location = New System.Drawing.Point(89, 75)
        Me.cbAV.Name = "cbAV"
        Me.cbAV.Size = New System.Drawing.Size(94, 17)
        Me.cbAV.TabIndex = 2
        Me.cbAV.Text = "Verse Address"
        Me.cbAV.UseVisualStyleBackColor = True
        '
        'chTranslation
        '
        Me.chTranslation.AutoSize = True
        Me.chTranslation.Location = New System.Drawing.Point(12, 31)
        Me.chTranslation.Name = "chTranslation"
        Me.chTranslation.Size = New System.Drawing.Size(78, 17)
        Me.chTranslation.TabIndex = 13
        Me.chTranslation.Text = "Translation"
        Me.chTranslation.UseVisualStyleBackColor = True
        '
        'chQuran
        '
        Me.chQuran.AutoSize = True
        Me.chQuran.Location = New System.Drawing.Point(12, 8)
        Me.chQuran.Name = "chQuran"
        Me.chQuran.Size = New System.Drawing.Size(67, 17)
        Me.chQuran.TabIndex = 14
        Me.chQuran.Text = "Al-Quran"
        Me.chQuran.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbAV)
        Me.GroupBox1.Controls.Add(Me.cbNl)
        Me.GroupBox1.Controls.Add(Me.cbSwitch)
        Me.GroupBox1.Controls.Add(Me.btOK)
        Me.GroupBox1.Controls.Add(Me.lstSurat)
        Me.GroupBox1.Controls.Add(Me.cbTo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cbFrom)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cbSurat)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 226)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox2.Controls.Add(Me.chQuran)
        Me.GroupBox2.Controls.Add(Me.chTranslation)
        Me.GroupBox2.Location = New System.Drawing.Point(5, -2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(134, 60)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chPage)
        Me.GroupBox3.Controls.Add(Me.cbPage)
        Me.GroupBox3.Location = New System.Drawing.Point(149, -2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(116, 60)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        '
        'frmChoose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(270, 297)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChoose"
        Me.Text = "Select Surah and Ayah"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbSurat As System.Windows.Forms.ComboBox
    Friend WithEvents cbFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbTo As System.Windows.Forms.ComboBox
    Friend WithEvents cbPage As System.Windows.Forms.ComboBox
    Friend WithEvents chPage As System.Windows.Forms.CheckBox
    Friend WithEvents cbSwitch As System.Windows.Forms.CheckBox
    Friend WithEvents cbNl As System.Windows.Forms.CheckBox
    Friend WithEvents lstSurat As System.Windows.Forms.CheckedListBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents cbAV As System.Windows.Forms.CheckBox
    Friend WithEvents chTranslation As System.Windows.Forms.CheckBox
    Friend WithEvents chQuran As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
