<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbSearch = New System.Windows.Forms.Button
        Me.btKb = New System.Windows.Forms.Button
        Me.opTrans = New System.Windows.Forms.RadioButton
        Me.opQuran = New System.Windows.Forms.RadioButton
        Me.lstHasil = New System.Windows.Forms.ListBox
        Me.txtSearchq = New System.Windows.Forms.TextBox
        Me.cbTranslation = New System.Windows.Forms.ComboBox
        Me.cbGet = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.lbcount = New System.Windows.Forms.Label
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.opRoot = New System.Windows.Forms.RadioButton
        Me.opFree = New System.Windows.Forms.RadioButton
        Me.opWord = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Search what :"
        '
        'cbSearch
        '
        Me.cbSearch.Location = New System.Drawing.Point(366, 8)
        Me.cbSearch.Name = "cbSearch"
        Me.cbSearch.Size = New System.Drawing.Size(50, 57)
        Me.cbSearch.TabIndex = 21
        Me.cbSearch.Text = "Search"
        Me.cbSearch.UseVisualStyleBackColor = True
        '
        'btKb
        '
        Me.btKb.Image = CType(resources.GetObject("btKb.Image"), System.Drawing.Image)
        Me.btKb.Location = New System.Drawing.Point(334, 38)
        Me.btKb.Name = "btKb"
        Me.btKb.Size = New System.Drawing.Size(28, 27)
        Me.btKb.TabIndex = 20
        Me.btKb.UseVisualStyleBackColor = True
        '
        'opTrans
        '
        Me.opTrans.AutoSize = True
        Me.opTrans.Location = New System.Drawing.Point(67, 8)
        Me.opTrans.Name = "opTrans"
        Me.opTrans.Size = New System.Drawing.Size(77, 17)
        Me.opTrans.TabIndex = 19
        Me.opTrans.Text = "Translation"
        Me.opTrans.UseVisualStyleBackColor = True
        '
        'opQuran
        '
        Me.opQuran.AutoSize = True
        Me.opQuran.Checked = True
        Me.opQuran.Location = New System.Drawing.Point(7, 8)
        Me.opQuran.Name = "opQuran"
        Me.opQuran.Size = New System.Drawing.Size(54, 17)
        Me.opQuran.TabIndex = 18
        Me.opQuran.TabStop = True
        Me.opQuran.Text = "Quran"
        Me.opQuran.UseVisualStyleBackColor = True
        '
        'lstHasil
        '
        Me.lstHasil.FormattingEnabled = True
        Me.lstHasil.Location = New System.Drawing.Point(9, 124)
        Me.lstHasil.Name = "lstHasil"
        Me.lstHasil.Size = New System.Drawing.Size(136, 186)
        Me.lstHasil.TabIndex = 17
        '
        'txtSearchq
        '
        Me.txtSearchq.Font = New System.Drawing.Font("KFGQPC Uthmanic Script HAFS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSearchq.Location = New System.Drawing.Point(144, 35)
        Me.txtSearchq.Name = "txtSearchq"
        Me.txtSearchq.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSearchq.Size = New System.Drawing.Size(184, 30)
        Me.txtSearchq.TabIndex = 15
        '
        'cbTranslation
        '
        Me.cbTranslation.FormattingEnabled = True
        Me.cbTranslation.Location = New System.Drawing.Point(144, 8)
        Me.cbTranslation.Name = "cbTranslation"
        Me.cbTranslation.Size = New System.Drawing.Size(218, 21)
        Me.cbTranslation.TabIndex = 16
        Me.cbTranslation.Visible = False
        '
        'cbGet
        '
        Me.cbGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGet.Location = New System.Drawing.Point(190, 12)
        Me.cbGet.Name = "cbGet"
        Me.cbGet.Size = New System.Drawing.Size(81, 26)
        Me.cbGet.TabIndex = 24
        Me.cbGet.Text = "With Option"
        Me.cbGet.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("KFGQPC Uthmanic Script HAFS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(151, 124)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RichTextBox1.Size = New System.Drawing.Size(279, 190)
        Me.RichTextBox1.TabIndex = 25
        Me.RichTextBox1.Text = ""
        '
        'lbcount
        '
        Me.lbcount.AutoSize = True
        Me.lbcount.Location = New System.Drawing.Point(8, 53)
        Me.lbcount.Name = "lbcount"
        Me.lbcount.Size = New System.Drawing.Size(0, 13)
        Me.lbcount.TabIndex = 26
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.Location = New System.Drawing.Point(151, 124)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(279, 190)
        Me.RichTextBox2.TabIndex = 27
        Me.RichTextBox2.Text = ""
        '
        'txtSearch
        '
        Me.txtSearch.AcceptsTab = True
        Me.txtSearch.Font = New System.Drawing.Font("KFGQPC Uthmanic Script HAFS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(144, 35)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(184, 30)
        Me.txtSearch.TabIndex = 28
        Me.txtSearch.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.opRoot)
        Me.GroupBox2.Controls.Add(Me.opFree)
        Me.GroupBox2.Controls.Add(Me.opWord)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(9, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(138, 40)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search Option"
        '
        'opRoot
        '
        Me.opRoot.AutoSize = True
        Me.opRoot.Location = New System.Drawing.Point(157, 16)
        Me.opRoot.Name = "opRoot"
        Me.opRoot.Size = New System.Drawing.Size(83, 17)
        Me.opRoot.TabIndex = 2
        Me.opRoot.Text = "Root word"
        Me.opRoot.UseVisualStyleBackColor = True
        Me.opRoot.Visible = False
        '
        'opFree
        '
        Me.opFree.AutoSize = True
        Me.opFree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opFree.Location = New System.Drawing.Point(72, 16)
        Me.opFree.Name = "opFree"
        Me.opFree.Size = New System.Drawing.Size(46, 17)
        Me.opFree.TabIndex = 1
        Me.opFree.Text = "Free"
        Me.opFree.UseVisualStyleBackColor = True
        '
        'opWord
        '
        Me.opWord.AutoSize = True
        Me.opWord.Checked = True
        Me.opWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opWord.Location = New System.Drawing.Point(15, 16)
        Me.opWord.Name = "opWord"
        Me.opWord.Size = New System.Drawing.Size(51, 17)
        Me.opWord.TabIndex = 0
        Me.opWord.TabStop = True
        Me.opWord.Text = "Word"
        Me.opWord.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtSearch)
        Me.GroupBox1.Controls.Add(Me.lbcount)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbSearch)
        Me.GroupBox1.Controls.Add(Me.btKb)
        Me.GroupBox1.Controls.Add(Me.opTrans)
        Me.GroupBox1.Controls.Add(Me.opQuran)
        Me.GroupBox1.Controls.Add(Me.txtSearchq)
        Me.GroupBox1.Controls.Add(Me.cbTranslation)
        Me.GroupBox1.Location = New System.Drawing.Point(9, -3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(423, 75)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(6, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 26)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "Arabic"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(98, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 26)
        Me.Button2.TabIndex = 32
        Me.Button2.Text = "Translation"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.cbGet)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(153, 72)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(279, 44)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Get"
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 325)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.lstHasil)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearch"
        Me.Text = "Search Quran Or  Translation"
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbSearch As System.Windows.Forms.Button
    Friend WithEvents btKb As System.Windows.Forms.Button
    Friend WithEvents opTrans As System.Windows.Forms.RadioButton
    Friend WithEvents opQuran As System.Windows.Forms.RadioButton
    Friend WithEvents lstHasil As System.Windows.Forms.ListBox
    Public WithEvents txtSearchq As System.Windows.Forms.TextBox
    Friend WithEvents cbTranslation As System.Windows.Forms.ComboBox
    Friend WithEvents cbGet As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents lbcount As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Public WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents opRoot As System.Windows.Forms.RadioButton
    Friend WithEvents opFree As System.Windows.Forms.RadioButton
    Friend WithEvents opWord As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
