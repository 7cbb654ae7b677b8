<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbTranslationFName = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chTrFontBold = New System.Windows.Forms.CheckBox
        Me.txtTrFontSize = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtArabicSize = New System.Windows.Forms.TextBox
        Me.chArabicBold = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbTransaction = New System.Windows.Forms.ComboBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()

        Me.Button1.Location = New System.Drawing.Point(291, 246)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 21)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True

        Me.GroupBox2.Controls.Add(Me.cbTransaction)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cbTranslationFName)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.chTrFontBold)
        Me.GroupBox2.Controls.Add(Me.txtTrFontSize)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 97)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(348, 126)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Translation"

        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Default Translation"

        Me.cbTranslationFName.FormattingEnabled = True
        Me.cbTranslationFName.Location = New System.Drawing.Point(119, 52)
        Me.cbTranslationFName.Name = "cbTranslationFName"
        Me.cbTranslationFName.Size = New System.Drawing.Size(205, 21)
        Me.cbTranslationFName.TabIndex = 4

        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Font Name"

        Me.chTrFontBold.AutoSize = True
        Me.chTrFontBold.Location = New System.Drawing.Point(216, 22)
        Me.chTrFontBold.Name = "chTrFontBold"
        Me.chTrFontBold.Size = New System.Drawing.Size(47, 17)
        Me.chTrFontBold.TabIndex = 2
        Me.chTrFontBold.Text = "Bold"
        Me.chTrFontBold.UseVisualStyleBackColor = True

        Me.txtTrFontSize.Location = New System.Drawing.Point(119, 21)
        Me.txtTrFontSize.Name = "txtTrFontSize"
        Me.txtTrFontSize.Size = New System.Drawing.Size(71, 20)
        Me.txtTrFontSize.TabIndex = 1
        Me.txtTrFontSize.Text = "Arial"

        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Font Size"

        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Font Size"

        Me.txtArabicSize.Location = New System.Drawing.Point(116, 21)
        Me.txtArabicSize.Name = "txtArabicSize"
        Me.txtArabicSize.Size = New System.Drawing.Size(74, 20)
        Me.txtArabicSize.TabIndex = 1

        Me.chArabicBold.AutoSize = True
        Me.chArabicBold.Location = New System.Drawing.Point(216, 22)
        Me.chArabicBold.Name = "chArabicBold"
        Me.chArabicBold.Size = New System.Drawing.Size(47, 17)
        Me.chArabicBold.TabIndex = 2
        Me.chArabicBold.Text = "Bold"
        Me.chArabicBold.UseVisualStyleBackColor = True

        Me.GroupBox1.Controls.Add(Me.chArabicBold)
        Me.GroupBox1.Controls.Add(Me.txtArabicSize)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(348, 65)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Arabic Quran"

        Me.cbTransaction.FormattingEnabled = True
        Me.cbTransaction.Location = New System.Drawing.Point(119, 84)
        Me.cbTransaction.Name = "cbTransaction"
        Me.cbTransaction.Size = New System.Drawing.Size(205, 21)
        Me.cbTransaction.TabIndex = 6

        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 291)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.Text = "Setting"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbTranslationFName As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chTrFontBold As System.Windows.Forms.CheckBox
    Friend WithEvents txtTrFontSize As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtArabicSize As System.Windows.Forms.TextBox
    Friend WithEvents chArabicBold As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbTransaction As System.Windows.Forms.ComboBox
End Class
