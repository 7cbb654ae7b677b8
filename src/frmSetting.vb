' Reads the saved Arabic and translation font settings into the form's controls when the form
' loads, and lists the .txt files in the Translation folder and the installed font families as
' choices. Button1 writes the controls back to My.Settings, saves them and closes the form. Any
' exception while the form is being filled is swallowed, which can leave some controls unfilled.
Imports System.Drawing.Text
Public Class frmSetting

    Public Sub Refreshing()
        Try
            txtArabicSize.Text = My.Settings.ArabicFontSize
            chArabicBold.Checked = My.Settings.ArabicFontBold
            chTrFontBold.Checked = My.Settings.TranlationFontBold
            cbTransaction.Text = My.Settings.DefaulTranslation
            txtTrFontSize.Text = My.Settings.TranslationSize
            cbTranslationFName.Text = My.Settings.TranslationFont
            Dim fileName As String
            ' Dir with a pattern starts the search. Each later Dir() call without arguments
            ' returns the next match, and an empty string ends the loop.
            fileName = Dir(App_Path() & "\Translation\" & "*.txt")
            cbTransaction.Items.Clear()
            Do While fileName <> ""
                ' Toelichting: Toon bestandsnaam in een lijst.
                cbTransaction.Items.Add(fileName)
                fileName = Dir()
            Loop
            Dim fontsCollection As New InstalledFontCollection
            For i As Integer = 0 To fontsCollection.Families.Length - 1
                cbTranslationFName.Items.Add(fontsCollection.Families(i).Name)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The text box values go straight into the settings without validation, and this handler
        ' has no Try block.
        My.Settings.ArabicFontSize = txtArabicSize.Text
        My.Settings.ArabicFontBold = chArabicBold.Checked
        My.Settings.TranslationFont = cbTranslationFName.Text
        My.Settings.TranlationFontBold = chTrFontBold.Checked
        My.Settings.DefaulTranslation = cbTransaction.Text
        My.Settings.TranslationSize = txtTrFontSize.Text
        ' Save stores the values so that the next Refreshing shows them. The form closes only
        ' after the save.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Refreshing()
    End Sub
End Class
