''' <summary>
''' A dialog for choosing a surah and ayah range, or a mushaf page, along with which translations to
''' include; on OK it types the Arabic text and/or the translations into the active Word document
''' through applicationObject.Selection. The surah, from and to combo boxes fill each other in a
''' chain: changing the surah rebuilds the from list, and selecting a from ayah rebuilds the to
''' list. btOK_Click validates the choices, records them in shared globals (surahnumber, ayatfrom,
''' ayatto, pagenya, ltTer) and drives GetAyat and GetTerjemah. While output runs, the button reads
''' "STOP"; clicking it sets unloade, which the insertion loops check so they can end early.
''' </summary>
Public Class frmChoose
    ''' <summary>
    ''' Set to True only at the end of a successful Load; later loads of the same instance return
    ''' right after prepare(), so the lists and combo boxes are not filled twice.
    ''' </summary>
    Dim udahload As Boolean = False

    Public Sub last()
        ' cbFrom lists ayat from 1 upward, so index ayatfrom - 1 is that ayah; ayatfrom must be
        ' within the current surah's range or the assignment throws. Index 0 of cbTo is the start
        ' ayah itself, so the range is reset to a single ayah.
        cbFrom.SelectedIndex = ayatfrom - 1
        cbTo.SelectedIndex = 0
        dariTemen = False
    End Sub

    Private Sub frmChoose_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' spy accumulates one timestamped line for each activate and deactivate event.
        winact = True
        spy = spy & "FActivate: " & Now.ToString & vbCrLf
    End Sub

    Private Sub frmChoose_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        spy = spy & "FDeActivate: " & Now.ToString & vbCrLf
    End Sub

    Private Sub frmChoose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' z records how far Load got, so the error box in the Catch block shows the failing step.
        Dim z, i, j As Integer
        Try
            prepare()
            z = 1
            ' prepare() runs on every load; only the code after this check runs once per instance.
            If udahload Then Exit Sub
            ' Centres the form in the working area; the Double from "/" is converted to Integer on
            ' assignment, e.g. (1366 - 500) / 2 = 433.
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2

            showc = True
            filenya.path = App_Path()

            z = 10
            lstSurat.Items.Clear()
            ' The loop bound is inclusive, so listTerjemah and ltTer need jmlter + 1 entries. When
            ' dariTemen is set, only the entry equal to cuterjemah is checked; otherwise the
            ' states saved by btOK_Click are restored.
            For i = 0 To jmlter
                z = 2
                lstSurat.Items.Add(listTerjemah(i))
                If dariTemen Then
                    If listTerjemah(i) = cuterjemah Then
                        lstSurat.SetItemChecked(i, True)
                    End If
                Else
                    lstSurat.SetItemChecked(i, ltTer(i))
                End If
                z = 3
                ' Runs after the branch above, so the default translation from settings is always
                ' checked, even when its saved state was unchecked.
                If listTerjemah(i) = My.Settings.DefaulTranslation Then
                    lstSurat.SetItemChecked(i, True)
                End If
            Next
            z = 20
            ' Ensures at least one output type is selected, so btOK's "Quran or Translation" check
            ' fails only if the user clears both.
            If chQuran.Checked = False And chTranslation.Checked = False Then chQuran.Checked = True


            For j = 1 To 604
                cbPage.Items.Add(j)
            Next
            For j = 1 To 114
                ' surat is indexed 1 to 114, so the combo index of a surah is its number minus 1;
                ' the DrawItem handler relies on this mapping.
                cbSurat.Items.Add(j & ". " & surat(j).nama_dun)
            Next

            z = 30
            ' Selecting index 0 fires cbSurat_SelectedIndexChanged, which fills cbFrom and,
            ' through cbFrom's own event, fills cbTo.
            If dariTemen = False Then cbSurat.SelectedIndex = 0
            If pil = 2 Then
                lstSurat.Enabled = False
                cbSwitch.Enabled = False
                cbNl.Enabled = False
            Else
                lstSurat.Enabled = True
                cbSwitch.Enabled = True
                cbNl.Enabled = True
            End If


            ' The surah has to be selected before cbFrom, because changing cbSurat rebuilds cbFrom
            ' and resets its selection to the first ayah.
            If dariTemen Then
                cbSurat.SelectedIndex = surahnumber - 1
                cbFrom.SelectedIndex = ayatfrom - 1
                cbTo.SelectedIndex = 0
                dariTemen = False
            End If
            udahload = True
            ' Owner drawing is switched on only after the items exist, so cbSurat_DrawItem paints
            ' every item from this point on.
            cbSurat.DrawMode = DrawMode.OwnerDrawFixed
        Catch ex As Exception
            MsgBox(z & "=======" & ex.ToString)
        End Try

    End Sub

    Private Sub chPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chPage.CheckedChanged
        ' cbAV is enabled in both modes; in page mode the surah and ayah selectors are disabled,
        ' and the range they still hold is what btOK passes on.
        cbAV.Enabled = True
        If chPage.Checked = True Then
            cbPage.Enabled = True
            cbSurat.Enabled = False
            cbFrom.Enabled = False
            cbTo.Enabled = False
        Else
            cbPage.Enabled = False
            cbSurat.Enabled = True
            cbFrom.Enabled = True
            cbTo.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Draws each surah entry in two halves: the nama_dun text on the left, a vertical divider at
    ''' the midpoint, and the trimmed Arabic name right-aligned in a font rebuilt as Regular.
    ''' e.Index + 1 maps the item to its surat entry.
    ''' </summary>
    Private Sub cbSurat_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cbSurat.DrawItem
        e.DrawBackground()
        Dim rct As Rectangle = e.Bounds
        Dim rct2 As Rectangle = e.Bounds
        Dim fnt As Font
        rct.Width = rct.Width / 2
        Using b As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(surat(e.Index + 1).nama_dun, e.Font, b, rct)
        End Using
        Using p As New Pen(Color.Black)
            e.Graphics.DrawLine(p, rct.Right, 0, rct.Right, (rct.Bottom))
        End Using
        Dim rct3 As Rectangle = e.Bounds


        rct3.X = e.Bounds.Width / 2
        rct3.Width = rct3.Width / 2

        fnt = New Font(e.Font.Name, e.Font.Size, FontStyle.Regular)
        Dim textSi As Size = TextRenderer.MeasureText(surat(e.Index + 1).nama_arabic.Trim, fnt)

        ' This overrides the X set above so the Arabic text ends at the right edge, e.g. a width
        ' of 300 and a text width of 80 give X = 220.
        rct3.X = rct2.Width - textSi.Width


        Using b As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(surat(e.Index + 1).nama_arabic.Trim, fnt, b, rct3)
        End Using
        fnt.Dispose()


    End Sub

    Private Sub cbSurat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSurat.SelectedIndexChanged
        Dim j As Integer
        cbFrom.Enabled = True
        cbFrom.Items.Clear()
        cbFrom.Text = ""
        cbTo.Text = ""
        ' Fills the from list with 1 to jumlah_ayat of the chosen surah; selecting index 0 then
        ' triggers cbFrom_SelectedIndexChanged to build cbTo.
        For j = 1 To surat(cbSurat.SelectedIndex + 1).jumlah_ayat
            cbFrom.Items.Add(j)
        Next
        cbFrom.SelectedIndex = 0
    End Sub

    Private Sub cbFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFrom.SelectedIndexChanged
        Dim ayatt As Integer
        cbTo.Items.Clear()
        ' The to list starts at the chosen from ayah so that an end before the start cannot be
        ' picked, e.g. from ayah 3 in a 7-ayah surah gives 3 to 7.
        For ayatt = cbFrom.SelectedIndex + 1 To surat(cbSurat.SelectedIndex + 1).jumlah_ayat
            cbTo.Items.Add(ayatt)
        Next
        ' Shows the start ayah as the default end of the range.
        cbTo.Text = cbFrom.SelectedIndex + 1
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Dim i As Integer
        Dim ayat, j As Integer
        jumlah_terjemah = lstSurat.CheckedItems.Count
        ' Resizes ltTer to the number of list entries and saves the check states, which Load
        ' restores next time. Any state other than Unchecked converts to True.
        ReDim Preserve ltTer(lstSurat.Items.Count - 1)
        For i = 0 To lstSurat.Items.Count - 1
            If lstSurat.GetItemCheckState(i) Then
                ltTer(i) = True
            Else
                ltTer(i) = False
            End If
        Next
        ' "OK" means start a run: validate, then switch the button to "STOP". Any other text means
        ' a run is in progress; setting unloade makes the loops in GetAyat, GetTerjemah and the
        ' per-ayah loop below exit at their next check.
        If btOK.Text = "OK" Then
            If chPage.Checked And cbPage.SelectedIndex < 0 Then
                MsgBox("Please select Page Number!", MsgBoxStyle.Information)
                cbPage.Focus()
                Exit Sub
            End If
            If cbFrom.SelectedIndex < 0 Then
                MsgBox("Please select ayah from!", MsgBoxStyle.Information)
                cbFrom.Focus()
                Exit Sub
            End If
            If cbTo.SelectedIndex < 0 Then
                MsgBox("Please select ayah to!", MsgBoxStyle.Information)
                cbTo.Focus()
                Exit Sub
            End If
            If chTranslation.Checked And jumlah_terjemah = 0 Then
                MsgBox("Please select the translation", MsgBoxStyle.Information)
                lstSurat.Focus()
                Exit Sub
            End If
            If chQuran.Checked = False And chTranslation.Checked = False Then
                MsgBox("Please select Quran or Translation", MsgBoxStyle.Information)
                chQuran.Focus()
                Exit Sub
            End If
            btOK.Text = "STOP"
            unloade = False
        Else
            unloade = True
            applicationObject.ScreenUpdating = True
        End If

        pancing()
        surahnumber = cbSurat.SelectedIndex + 1
        ' The combo items are Integers; with late conversion they pass through String here, so a
        ' run needs a selected from and to ayah even in page mode.
        ayatfrom = Integer.Parse(cbFrom.SelectedItem)
        ayatto = Integer.Parse(cbTo.SelectedItem)
        ' With no page selected, pagenya falls back to 1.
        If cbPage.SelectedIndex < 0 Then
            pagenya = 1
        Else
            pagenya = Integer.Parse(cbPage.SelectedItem)
        End If


        If chQuran.Checked And chTranslation.Checked Then
            ' Without the switch option, the whole Arabic range is typed first and then each
            ' checked translation of the whole range. With it, each ayah is followed at once by
            ' its translations.
            If cbSwitch.Checked = False Then
                GetAyat(surahnumber, ayatfrom, ayatto, True)
                If jumlah_terjemah = 1 Then
                    curTerjamah = "\Translation\" & lstSurat.CheckedItems.Item(0).ToString
                    GetTerjemah(surahnumber, ayatfrom, ayatto)
                Else
                    For j = 0 To lstSurat.CheckedItems.Count - 1
                        curTerjamah = "\Translation\" & lstSurat.CheckedItems.Item(j).ToString
                        GetTerjemah(surahnumber, ayatfrom, ayatto)
                    Next
                End If

            Else
                For ayat = ayatfrom To ayatto
                    ' Called with a single-ayah range; GetAyat's own reference is skipped in
                    ' switch mode, so the combined reference below is written once after the loop.
                    GetAyat(surahnumber, ayat, ayat, IIf(cbNl.Checked, False, True))
                    If jumlah_terjemah = 1 Then
                        curTerjamah = "\Translation\" & lstSurat.CheckedItems.Item(0).ToString
                        GetTerjemah(surahnumber, ayat, ayat)
                    Else
                        For j = 0 To lstSurat.CheckedItems.Count - 1
                            curTerjamah = "\Translation\" & lstSurat.CheckedItems.Item(j).ToString
                            GetTerjemah(surahnumber, ayat, ayat)
                        Next
                    End If
                    If unloade Then Exit For
                Next
                ' Writes the reference twice: in a right-to-left paragraph as the Arabic surah
                ' name with Arabic-Indic digits, with the brackets typed in reverse order, then in
                ' a left-to-right paragraph as the surah name with Latin digits, e.g.
                ' "[name,1-7]".
                If cbAV.Checked Then
                    applicationObject.Selection.RtlPara()
                    applicationObject.Selection.TypeText("]" & surat(surahnumber).nama_arabic & ",")
                    applicationObject.Selection.Font.Name = My.Settings.TranslationFont
                    applicationObject.Selection.Font.Size = My.Settings.TranslationSize
                    applicationObject.Selection.Font.Bold = My.Settings.TranlationFontBold
                    If ayatfrom <> ayatto Then
                        applicationObject.Selection.TypeText(arabicnumber(ayatfrom) & "-" & arabicnumber(ayatto) & "[")
                        applicationObject.Selection.TypeParagraph()
                        applicationObject.Selection.LtrPara()
                        applicationObject.Selection.TypeText("[" & surat(surahnumber).nama_dun & "," & ayatfrom & "-" & ayatto & "]")
                    Else
                        applicationObject.Selection.TypeText(arabicnumber(ayatto) & "[")
                        applicationObject.Selection.TypeParagraph()
                        applicationObject.Selection.LtrPara()
                        applicationObject.Selection.TypeText("[" & surat(surahnumber).nama_dun & "," & ayatto & "]")
                    End If
                End If
            End If
        ElseIf chQuran.Checked Then
            GetAyat(surahnumber, ayatfrom, ayatto, True)
        ElseIf chTranslation.Checked Then
            If jumlah_terjemah = 1 Then
                curTerjamah = "\Translation\" & lstSurat.CheckedItems.Item(0).ToString
                GetTerjemah(surahnumber, ayatfrom, ayatto)
            Else
                For j = 0 To lstSurat.CheckedItems.Count - 1
                    curTerjamah = "\Translation\" & lstSurat.CheckedItems.Item(j).ToString
                    GetTerjemah(surahnumber, ayatfrom, ayatto)
                Next
            End If
        End If
        ' The button still reads "STOP" after a finished run, so this restores screen updating,
        ' resets the text and closes the dialog.
        If btOK.Text = "STOP" Then
            applicationObject.ScreenUpdating = True
            btOK.Text = "OK"
            Me.Close()
        End If
        dariTemen = False
    End Sub

    ''' <summary>
    ''' In page mode the whole page is inserted by filenya.ambilpage and the ayah range is ignored.
    ''' Otherwise each ayah's text is fetched by its global position and typed in a right-to-left
    ''' paragraph.
    ''' </summary>
    Public Sub GetAyat(ByVal sur As Integer, ByVal Ayat As Integer, ByVal ayatto As Integer, ByVal cont As Boolean)
        Dim pos, i As Integer
        applicationObject.Selection.Font.Bold = My.Settings.ArabicFontBold
        If chPage.Checked Then
            filenya.ambilpage(pagenya)
        Else

            applicationObject.Selection.RtlPara()

            For i = Ayat To ayatto
                ' Stopping returns here before the closing paragraph and the justification are
                ' applied.
                If unloade Then
                    applicationObject.ScreenUpdating = True
                    Exit Sub
                End If
                ' pos_ayat is the position just before the surah's first ayah, e.g. pos_ayat 7 and
                ' ayah 3 give position 10.
                pos = surat(sur).pos_ayat + i
                pancing()
                filenya.ambilayat(pos)
                If cbNl.Checked Then
                    applicationObject.Selection.TypeText(" ")
                    applicationObject.Selection.TypeParagraph()
                End If
            Next


            ' The reference uses the form-level ayatfrom and ayatto, not this call's parameters.
            If cbAV.Checked = True And cbSwitch.Checked = False Then
                applicationObject.Selection.TypeText("[" & surat(sur).nama_arabic & ",")
                applicationObject.Selection.Font.Name = "Arial"
                If ayatfrom = ayatto Then
                    applicationObject.Selection.TypeText(arabicnumber(ayatto) & "]")
                Else
                    applicationObject.Selection.TypeText(arabicnumber(ayatfrom) & "-" & arabicnumber(ayatto) & "]")
                End If

            End If
            applicationObject.Selection.TypeParagraph()
            applicationObject.Selection.ParagraphFormat.Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphJustify

            applicationObject.ScreenUpdating = True
        End If
    End Sub

    ''' <summary>
    ''' Maps each decimal digit to the Arabic-Indic digit at U+0660 plus its value, e.g. "17" gives
    ''' U+0661 U+0667; a character that is not a digit evaluates to 0 and gives U+0660.
    ''' </summary>
    Function arabicnumber(ByVal h As String) As String
        Dim i, x As Integer
        Dim num As String = ""
        For i = 1 To Len(h)
            x = Val(Mid(h, i, 1))
            num = num & ChrW(&H660 + x)
        Next
        Return num

    End Function

    ''' <summary>
    ''' Loads the translation named by curTerjamah into filenya, whose default indexed property
    ''' returns the text at a global ayah position. Each ayah is then typed as a numbered paragraph
    ''' in the file's direction.
    ''' </summary>
    Public Sub GetTerjemah(ByVal sur As Integer, ByVal Ayat As Integer, ByVal ayatto As Integer)
        Dim posisinya As Integer
        Dim permulaan As String = ""
        Dim i As Integer
        Dim g, h As Integer
        filenya.FileName = curTerjamah
        Dim lr As String
        ' The direction is taken from the first three characters of the file's name. lr keeps
        ' the choice for the loops below.
        If Mid(curTerjamah, InStrRev(curTerjamah, "\") + 1, 3) = "R2L" Then
            applicationObject.Selection.RtlPara()
            applicationObject.Selection.RtlRun()
            lr = "R"
        Else
            applicationObject.Selection.LtrPara()
            applicationObject.Selection.LtrRun()
            lr = "L"
        End If
        applicationObject.Selection.ParagraphFormat.Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphJustify
        Dim aya1 As String
        Dim tulisan As String
        aya1 = ""
        tulisan = ""
        applicationObject.Selection.Font.Name = My.Settings.TranslationFont
        applicationObject.Selection.Font.Bold = My.Settings.TranlationFontBold
        applicationObject.Selection.Font.Size = My.Settings.TranslationSize
        If chPage.Checked Then
            ' ayatdata is late-bound: sur is the starting surah, and pos and pan bound the page's
            ' global positions.
            Dim ayatdata As Object
            ayatdata = filenya.ambilayatpage(pagenya)
            sur = ayatdata.sur
            Dim num As Integer
            ' Starts one below the ayah number so that the first increment gives the first ayah on
            ' the page.
            num = ayatdata.pos - surat(sur).pos_ayat - 1
            For posisinya = ayatdata.Pos To ayatdata.pan
                num = num + 1
                ' If a position falls before the current surah's start, this steps back a surah
                ' and recomputes the number relative to it.
                Do While posisinya < surat(sur).pos_ayat
                    sur = sur - 1
                    num = posisinya - surat(sur).pos_ayat
                Loop
                ' Moves on to the next surah after its last ayah, e.g. pos_ayat 7 with 5 ayat maps
                ' positions 8 to 12 to ayat 1 to 5, and position 13 to ayah 1 of the next surah.
                ' This assumes the surahs are stored contiguously.
                If num > surat(sur).jumlah_ayat Then
                    num = 1
                    sur = sur + 1
                End If
                ' A surah heading is typed before the first ayah of each surah that starts on the
                ' page.
                If num = 1 Then
                    applicationObject.Selection.TypeText(surat(sur).nama_dun)
                    applicationObject.Selection.TypeParagraph()
                End If
                If lr = "R" Then
                    aya1 = ""
                    permulaan = "(" & arabicnumber(num) & "). "
                    applicationObject.Selection.TypeText(permulaan)
                    tulisan = filenya(posisinya)
                    applicationObject.Selection.TypeText(tulisan)
                Else
                    permulaan = num & ". " & filenya(posisinya)
                    applicationObject.Selection.TypeText(permulaan)
                End If
                applicationObject.Selection.TypeParagraph()


            Next

        Else
            For i = Ayat To ayatto
                If unloade Then
                    applicationObject.ScreenUpdating = True
                    Exit Sub
                End If
                ' Screen updating is turned off for each ayah and turned back on at the end or
                ' when stopping.
                applicationObject.ScreenUpdating = False


                If lr = "R" Then
                    aya1 = ""
                    ' Builds the Arabic-Indic number inline, in the same way as arabicnumber.
                    For g = 1 To Len(CStr(i))
                        h = Val(Mid(i, g, 1))
                        aya1 = aya1 & ChrW(&H660 + h)
                    Next
                    permulaan = "(" & aya1 & "). "
                    applicationObject.Selection.TypeText(permulaan)
                    tulisan = filenya(surat(sur).pos_ayat + i)
                    applicationObject.Selection.TypeText(tulisan)
                Else
                    permulaan = i & ". " & filenya(surat(sur).pos_ayat + i)
                    applicationObject.Selection.TypeText(permulaan)
                End If
                applicationObject.Selection.TypeParagraph()
            Next
        End If
        ' The reference is typed once after the ayat, using the form-level range.
        If cbAV.Checked = True And cbSwitch.Checked = False Then
            If ayatfrom <> ayatto Then
                applicationObject.Selection.TypeText("[" & surat(sur).nama_dun & "," & ayatfrom & "-" & ayatto & "]")
            Else

                applicationObject.Selection.TypeText("[" & surat(sur).nama_dun & "," & ayatto & "]")
            End If

        End If

        applicationObject.ScreenUpdating = True

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub chTranslation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chTranslation.CheckedChanged
        ' The switch option only makes sense when both output types are chosen. The translation
        ' list is usable only while Translation is checked, which can override the state Load set
        ' for pil = 2.
        If chTranslation.Checked And chQuran.Checked Then
            cbSwitch.Enabled = True
        Else
            cbSwitch.Enabled = False
        End If
        If chTranslation.Checked Then
            lstSurat.Enabled = True
        Else
            lstSurat.Enabled = False
        End If
    End Sub

    Private Sub chQuran_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chQuran.CheckedChanged
        ' Applies the same rule for the switch option as chTranslation_CheckedChanged; the
        ' translation list is left as it is.
        If chTranslation.Checked And chQuran.Checked Then
            cbSwitch.Enabled = True
        Else
            cbSwitch.Enabled = False
        End If
    End Sub
End Class
