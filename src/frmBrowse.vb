''' <summary>
''' Shows a picker of 114 entries from surat, a numbered sub-list for the chosen entry, and a
''' translation picker, and displays the matching text and translation through dis(). Selection
''' events chain together: choosing an lstSurat entry refills lstayat and selects its first item,
''' which calls dis(), and changing cbTranslation also calls dis(). The buttons hand the current
''' choice to the rest of the program through shared variables such as surahnumber, ayatfrom and
''' ayatto, set just before GetAyatM, GetTerjemahM or frmChoose run. filenya is shared by both
''' lookups, so its FileName is switched between them.
''' </summary>
Public Class frmBrowse

    Private Sub frmBrowse_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        winact = True
    End Sub

    Private Sub frmBrowse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' prepare() runs before the loop below reads surat(1) to surat(114).
        prepare()
        Dim defaultIndex As Integer
        For i = 1 To 114

            lstSurat.Items.Add(i & "." & surat(i).nama_dun)
        Next

        'centered
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        ' Division yields a Double that is rounded into the Integer property, e.g. (1366 - 500) /
        ' 2 = 433.
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2


        filenya.path = App_Path()
        filenya.FileName = "\Surah.txt"

        cbTranslation.Items.Clear()

        For i As Integer = 0 To jmlter
            cbTranslation.Items.Add(listTerjemah(i))

            ' If no name matches the saved default, defaultIndex stays 0; if several match, the
            ' last one wins.
            If listTerjemah(i) = My.Settings.DefaulTranslation Then
                defaultIndex = i
            End If

        Next
        ' This fires cbTranslation_SelectedIndexChanged and so dis() while lstayat is still empty;
        ' dis() then selects lstSurat item 0, which fills lstayat first.
        cbTranslation.SelectedIndex = defaultIndex


        lstSurat.DrawMode = DrawMode.OwnerDrawFixed

        lstSurat.SelectedIndex = 0

    End Sub
   
    
    Private Sub cbTranslation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTranslation.SelectedIndexChanged

        dis()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' List indexes are 0-based, while ayatfrom and surahnumber are 1-based.
        ayatfrom = lstayat.SelectedIndex + 1
        surahnumber = lstSurat.SelectedIndex + 1


        GetAyatM(surahnumber, ayatfrom)

    End Sub

    
    Private Sub lstSurat_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
    Handles lstSurat.DrawItem
        e.DrawBackground()

        Dim rect, rect2, rectFull As Rectangle

        rect = e.Bounds
        rectFull = e.Bounds
        ' The left half holds nama_dun, with a black divider drawn at its right edge.
        rect.Width = rect.Width / 2

        Using drawBrush As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(surat(e.Index + 1).nama_dun, e.Font, drawBrush, rect)
        End Using

        Using p As New Pen(Color.Black)
            e.Graphics.DrawLine(p, rect.Right, 0, rect.Right, rect.Bottom)
        End Using

        rect2 = e.Bounds

        rect2.X = e.Bounds.Width / 2
        rect2.Width = rect2.Width / 2

        Dim f As New Font(e.Font.Name, e.Font.Size, FontStyle.Regular)


        Dim sizetext As Size = TextRenderer.MeasureText(surat(e.Index + 1).nama_arabic.Trim(), f)

        ' Right-aligns the nama_arabic text, e.g. row width 300 and text width 80 gives X = 220.
        rect2.X = rectFull.Width - sizetext.Width

        Using drawBrush2 As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(surat(e.Index + 1).nama_arabic.Trim(), f, drawBrush2, rect2)
        End Using
        f.Dispose()

    End Sub

    
    Private Sub lstSurat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSurat.SelectedIndexChanged
        lstayat.Items.Clear()

        ' Items are the numbers 1 to jumlah_ayat; selecting item 0 below raises
        ' lstayat_SelectedIndexChanged, which calls dis().
        For i = 1 To surat(lstSurat.SelectedIndex + 1).jumlah_ayat
            lstayat.Items.Add(i)
        Next

        lstayat.SelectedIndex = 0

    End Sub

    Private Sub lstayat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstayat.SelectedIndexChanged
        dis()
    End Sub


    Sub dis()

        Try
            ' Each list falls back to its first item when nothing is selected, so the lookups
            ' below get valid indexes.
            If cbTranslation.SelectedIndex < 0 And cbTranslation.Items.Count > 0 Then
                cbTranslation.SelectedIndex = 0

            End If

            If lstayat.SelectedIndex < 0 And lstayat.Items.Count > 0 Then
                lstayat.SelectedIndex = 0

            End If

            If lstSurat.SelectedIndex < 0 And lstSurat.Items.Count > 0 Then
                lstSurat.SelectedIndex = 0

            End If

            If lstayat.SelectedIndex < 0 And lstSurat.SelectedIndex < 0 And cbTranslation.SelectedIndex < 0 Then
                Exit Sub
            End If


            ' The record number is pos_ayat plus the 1-based item number, e.g. pos_ayat 7 and the
            ' second item gives 9.
            txtDisplay.Text = filenya.fambilayat(surat(lstSurat.SelectedIndex + 1).pos_ayat + lstayat.SelectedIndex + 1)

            txtDisplay.SelectionStart = txtDisplay.Text.Length

            ' FileName is switched to the chosen translation file before the default-property
            ' lookup on the same record number.
            filenya.FileName = "\Translation\" & cbTranslation.SelectedItem

            txtDisplayT.Text = filenya(surat(lstSurat.SelectedIndex + 1).pos_ayat + lstayat.SelectedIndex + 1)


        Catch ex As Exception
            ' Shows the three selected indexes separated by "|".
            MsgBox(lstayat.SelectedIndex & "|" & cbTranslation.SelectedIndex & "|" & lstSurat.SelectedIndex)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try

            If lstSurat.SelectedIndex >= 0 And lstayat.SelectedIndex >= 0 Then

                dariTemen = True
                surahnumber = lstSurat.SelectedIndex + 1
                cuterjemah = cbTranslation.SelectedItem
                ayatfrom = lstayat.SelectedIndex + 1
                ' ayatfrom and ayatto are equal, so a single item is passed on.
                ayatto = lstayat.SelectedIndex + 1
                showc = False
                pil = 100
                frmcho = New frmChoose
                frmcho.Show()


                ' cbTo is set only after Show().
                frmcho.cbTo.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        curTerjamah = "\Translation\" & cbTranslation.SelectedItem

        ayatfrom = lstayat.SelectedIndex + 1

        surahnumber = lstSurat.SelectedIndex + 1

        ' The same number is passed as both start and end, after curTerjamah points at the chosen
        ' translation file.
        GetTerjemahM(surahnumber, ayatfrom, ayatfrom)
    End Sub

End Class
