Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The add-in's own assembly: its host, not the add-in, is the process's entry assembly.
        Dim info As New ApplicationServices.AssemblyInfo(GetType(About).Assembly)
        lbName.Text = info.Title
        lbVersion.Text = "Version " & info.Version.ToString()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
End Class
