Public Class frmKeyboard
    ' The Arabic alphabet with its hamza and alef forms, ta marbuta and alef maqsura.
    Const huruf As String = "ءآأؤإئابةتثجحخدذرزسشصضطظعغفقكلمنهوىي"

    Private Sub frmKeyboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each c As Char In huruf
            AddKey(c, c)
        Next
        AddKey("Space", " ")
    End Sub

    ''' <summary>Adds a button that puts its letter at the end of TextBox1.</summary>
    Private Sub AddKey(ByVal caption As String, ByVal letter As String)
        Dim b As New Button
        b.Text = caption
        b.Size = New Size(If(letter = " ", 110, 36), 32)
        AddHandler b.Click, Sub() TextBox1.Text &= letter
        FlowLayoutPanel1.Controls.Add(b)
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        txs = TextBox1.Text
        lagiKey = False
        Me.Close()
    End Sub
End Class
