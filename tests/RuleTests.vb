''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests
    ''' <summary>
    ''' Each case writes the same four lines in one encoding and reads them back, so BOM detection,
    ''' the empty second line and the last line are all checked.
    ''' </summary>
    <Theory>
    <InlineData("utf-16")>
    <InlineData("utf-8-bom")>
    <InlineData("utf-8")>
    <InlineData("ansi")>
    Public Sub The_line_reader_reads_each_encoding_it_detects_first_empty_and_last_line_included(ByVal kind As String)
        ' Without a BOM, a first byte above 7F means UTF-8 with LF lines; 1-, 2- and 3-byte characters.
        Dim lines() As String = {"بسم الله", "", "Café — ب", "آخر last"}
        ' The default is UTF-8 without a BOM and with CRLF line ends. The "utf-8" case keeps this
        ' encoding and switches only to LF.
        Dim encoding As Encoding = New UTF8Encoding(False)
        Dim newLine As String = vbCrLf
        Select Case kind
            ' UnicodeEncoding(False, True) writes UTF-16 little-endian with a BOM.
            Case "utf-16" : encoding = New UnicodeEncoding(False, True)
            Case "utf-8-bom" : encoding = New UTF8Encoding(True)
            Case "utf-8" : newLine = vbLf
            Case "ansi"
                ' The ANSI lines are swapped for text this code page can hold. Their first byte,
                ' "f", is below 80, so per the rule above the file is not taken as UTF-8.
                encoding = Encoding.GetEncoding(28591)
                lines = {"first", "", "Café", "z"}
        End Select
        ' A fresh folder per case keeps the four cases' files from colliding.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' The UTF-8 file's last line has no line end.
        File.WriteAllText(Path.Combine(folder, kind & ".txt"), String.Join(newLine, lines) & If(kind = "utf-8", "", newLine), encoding)

        Dim reader As New defTerjemah
        reader.path = folder
        ' The reader gets the folder and the file name separately, and the name begins with "/".
        reader.FileName = "/" & kind & ".txt"
        For i As Integer = 1 To 4
            Assert.Equal(lines(i - 1), reader(i))
            Assert.Equal(lines(i - 1), reader.Isi2(i))
        Next
    End Sub

    <Fact>
    Public Sub Text_conversions_decode_outpage_UTF8_and_digits_and_strip_marks()
        Dim reader As New defTerjemah
        ' outpage.txt: each code unit big-endian, XORed with 0AAA.
        Assert.Equal("سُورَةُ", reader.tulisan({&HC, &H99, &HC, &HE5, &HC, &HE2, &HC, &H9B, &HC, &HE4, &HC, &H83, &HC, &HE5}))
        ' The sample holds a 1-byte, a 2-byte and a 3-byte UTF-8 character, so every branch of the
        ' conversion to UTF-16 little-endian bytes is exercised.
        Dim utf8() As Byte = Encoding.UTF8.GetBytes("aب—")
        Assert.Equal(Encoding.Unicode.GetBytes("aب—"), reader.myUTF82UTF16(utf8))
        Ui(Sub()
               Dim choose As New frmChoose
               ' Each ASCII digit is mapped to its Arabic-Indic digit in place, so 1209 keeps its
               ' digit order as ١٢٠٩.
               Assert.Equal("١٢٠٩", choose.arabicnumber("1209"))
               ClickMenu("Search Al-Quran")
               Dim search As frmSearch = OpenForm(Of frmSearch)()
               ' hapustanda removes the vowel marks from verse 2, leaving bare letters and spaces.
               Assert.Equal("الحمد لله رب العلمين", search.hapustanda(DataLine("asli.txt", 2)))
               ' Hamza forms of alif become plain alif, final ى becomes ي, and shadda and fatha
               ' are dropped.
               Assert.Equal("اانا في", search.hapustanda("أإنَّا فى"))
           End Sub)
    End Sub

    <Fact>
    Public Sub Carisurah_finds_the_surah_at_its_boundaries()
        Ui(Sub()
               ' Each pair is the last and first absolute verse around a surah edge. Verse 7 ends
               ' surah 1 and verse 8 starts surah 2. Verse 293 (7 + 286) ends surah 2 and 294
               ' starts surah 3. Verse 6230 ends surah 113, and verses 6231 to 6236 are surah 114.
               Assert.Equal({1, 1, 2, 2, 3, 113, 114, 114}, {1, 7, 8, 293, 294, 6230, 6231, 6236}.Select(Function(v) carisurah(v)).ToArray())
           End Sub)
    End Sub

    Private Shared Function Search(ByVal f As frmSearch, ByVal term As String, ByVal wholeWords As Boolean) As String()
        ' Both radio buttons are set explicitly so the mode never depends on what a previous call
        ' left behind.
        f.opWord.Checked = wholeWords
        f.opFree.Checked = Not wholeWords
        f.txtSearch.Text = term
        f.cbSearch.PerformClick()
        Return f.lstHasil.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub Word_search_needs_every_word_whole_and_Free_search_a_substring_in_any_case()
        Ui(Sub()
               Dim f As frmSearch = OpenSearch()
               f.opTrans.Checked = True
               f.cbTranslation.SelectedItem = "English.txt"

               ' In word mode the words may come in any order: "worlds Lord" still finds "Lord of
               ' the worlds".
               Dim hits() As String = Search(f, "worlds Lord", True)
               Assert.Contains("[Al-Fatihah:2]", hits)
               For i As Integer = 0 To hits.Length - 1
                   ' Padding with spaces in the checks below proves that each hit holds both words
                   ' whole, not merely inside longer words.
                   Dim verse As String = translation(VerseOf(hits(i))).ToLower()
                   Assert.Contains(" lord ", verse)
                   Assert.Contains(" worlds ", verse)
               Next
               ' Free mode looks for the exact phrase "worlds lord", which no verse contains.
               Assert.Empty(Search(f, "worlds Lord", False))
               ' "daybrea" is not a whole word, so word mode finds nothing. Free mode ignores case
               ' and finds it inside "daybreak" in two verses.
               Assert.Empty(Search(f, "daybrea", True))
               Assert.Equal({"[Al-An'am:96]", "[Al-Falaq:1]"}, Search(f, "Daybrea", False))

               ' The hit is shown and coloured in the translation.
               f.lstHasil.SelectedIndex = 1
               Dim at As Integer = f.RichTextBox2.Text.IndexOf("daybrea")
               Assert.True(at > 0)
               f.RichTextBox2.Select(at, 7)
               Assert.Equal(System.Drawing.Color.Blue, f.RichTextBox2.SelectionColor)

               ' Quran, Free: the hit is coloured from the second lam of ٱللَّهُ, once the try at the first
               ' fails; the view it swaps to holds the hit's translation.
               f.opQuran.Checked = True
               f.opFree.Checked = True
               f.txtSearchq.Text = "له ربكم"
               f.cbSearch.PerformClick()
               Assert.Equal("[Al-An'am:102]", f.lstHasil.Items(0))
               ' Verse 891 is Al-An'am:102, so its pos_ayat is 891 - 102 = 789. The 14 selected
               ' characters start 2 past the opening of ٱللَّهُ.
               f.RichTextBox1.Select(DataLine("asli.txt", 891).IndexOf("ٱلل") + 2, 14)
               Assert.Equal(System.Drawing.Color.Blue, f.RichTextBox1.SelectionColor)
               Assert.Equal(DataLine("Translation/English.txt", 891), f.RichTextBox2.Text)
           End Sub)
    End Sub

    ''' <summary>The absolute verse of a hit such as "[Al-Falaq:1]".</summary>
    Private Shared Function VerseOf(ByVal hit As String) As Integer
        ' "[Al-Falaq:1]" splits into the name "Al-Falaq" and the verse "1".
        Dim parts() As String = hit.Trim("["c, "]"c).Split(":"c)
        ' Single throws if no surah, or more than one, carries that name, so a bad hit fails the
        ' test.
        Dim s As Integer = Enumerable.Range(1, 114).Single(Function(i) surat(i).nama_dun = parts(0))
        ' For Al-Falaq:1, which is surah 113, the result is its pos_ayat plus 1.
        Return surat(s).pos_ayat + Integer.Parse(parts(1))
    End Function

    <Fact>
    Public Sub Choose_refuses_an_empty_choice_with_a_message()
        Ui(Sub()
               ClickMenu("Get Arabic or Translation of Al-Quran")
               Dim f As frmChoose = OpenForm(Of frmChoose)()
               Dim messages As New List(Of String)
               ' Each try expects OK to raise a modal message box and records its text.
               Dim tryOK As Action = Sub() Modal("MessageBoxForm", Sub() f.btOK.PerformClick(), Sub(box) messages.Add(MessageText(box)))

               ' The three tries build up step by step. First neither Quran nor translation is
               ' chosen. Then translation is on but no file is ticked. Then page mode is on but no
               ' page is picked.
               f.chQuran.Checked = False
               tryOK()
               f.chTranslation.Checked = True
               For i As Integer = 0 To f.lstSurat.Items.Count - 1
                   f.lstSurat.SetItemChecked(i, False)
               Next
               tryOK()
               f.chPage.Checked = True
               tryOK()
               Assert.Equal({"Please select Quran or Translation", "Please select the translation", "Please select Page Number!"}, messages)
               ' A refused OK leaves the button reading OK and the form open, and nothing is typed
               ' into the document.
               Assert.Equal("OK", f.btOK.Text)
               Assert.False(f.IsDisposed)
               Assert.Equal("", Document.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub Switch_types_each_verse_then_its_translation_then_the_address()
        Ui(Sub()
               ' Switch puts each verse's translation right under it. cbAV then adds the address
               ' once at the end, in Arabic and then in Latin, covering verses 1-2.
               Dim f As frmChoose = Choose(1, 1, 2, {"English.txt"})
               f.cbSwitch.Checked = True
               f.cbAV.Checked = True
               f.btOK.PerformClick()
               Assert.Equal({DataLine("asli.txt", 1) & " ١", "1. " & DataLine("Translation/English.txt", 1),
                             DataLine("asli.txt", 2) & " ٢", "2. " & DataLine("Translation/English.txt", 2),
                             "]الفاتحة,١-٢[", "[Al-Fatihah,1-2]"}, Document.Lines.Select(Function(l) l.Trim()).ToArray())
           End Sub)
    End Sub

    <Fact>
    Public Sub A_translation_read_right_to_left_is_typed_right_to_left()
        Ui(Sub()
               ' With Quran unticked only the translation is typed. This file's verse number comes
               ' as "(١). " in Arabic-Indic digits, and its paragraph is right-aligned.
               Dim f As frmChoose = Choose(1, 1, 1, {"R2L Urdu.txt"})
               f.chQuran.Checked = False
               f.btOK.PerformClick()
               Assert.Equal("(١). " & DataLine("Translation/R2L Urdu.txt", 1), Document.Lines(0))
               Document.Select(0, 0)
               Assert.Equal(HorizontalAlignment.Right, Document.SelectionAlignment)
           End Sub)
    End Sub

    <Fact>
    Public Sub Page_mode_types_the_page_and_its_translation_across_surahs()
        Ui(Sub()
               ' Pages 1 and 2 are typed line by line, centred.
               Dim f As frmChoose = Choose(1, 1, 1, {})
               f.chPage.Checked = True
               f.cbPage.SelectedItem = 1
               f.btOK.PerformClick()
               ' ChrW(&H660 + v) is the Arabic-Indic digit for v, so verse 1 ends in ١. Blank
               ' lines are filtered out because page mode leaves empty lines between blocks.
               Assert.Equal({"سُورَةُ الفاتحة"}.Concat(Enumerable.Range(1, 7).Select(Function(v) DataLine("asli.txt", v) & " " & ChrW(&H660 + v))),
                            Document.Lines.Select(Function(l) l.Trim()).Where(Function(l) l <> ""))
               Document.Select(Document.Text.IndexOf("سُورَةُ"), 0)
               Assert.Equal(HorizontalAlignment.Center, Document.SelectionAlignment)

               Document.Clear()
               f = Choose(1, 1, 1, {"English.txt"})
               f.chPage.Checked = True
               f.cbPage.SelectedItem = 604
               f.btOK.PerformClick()
               Dim lines() As String = Document.Lines.Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToArray()
               ' Page 604 holds 112:1 to 114:6: in Arabic, each surah under its heading and bismillah.
               Dim arabic() As String = lines.Take(21).ToArray(), english() As String = lines.Skip(21).ToArray()
               Assert.Equal({"سُورَةُ الإخلاص", DataLine("asli.txt", 6222) & " ١"}, {arabic(0), arabic(2)})
               Assert.Equal({"سُورَةُ الفلق", "سُورَةُ الناس", DataLine("asli.txt", 6236) & " ٦"}, {arabic(6), arabic(13), arabic(20)})
               ' The English part repeats each surah's Latin name but no bismillah. That makes 1 +
               ' 4, then 1 + 5, then 1 + 6, so 18 lines in total.
               Assert.Equal({"Al-Ikhlas", "1. " & DataLine("Translation/English.txt", 6222)}, english.Take(2))
               ' Index 4 is 112:4, absolute verse 6225. It is followed by the Al-Falaq name and
               ' then 113:1, absolute verse 6226.
               Assert.Equal({"4. " & DataLine("Translation/English.txt", 6225), "Al-Falaq", "1. " & DataLine("Translation/English.txt", 6226)}, english.Skip(4).Take(3))
               Assert.Equal({"An-Nas", "6. " & DataLine("Translation/English.txt", 6236)}, {english(11), english(17)})
               Assert.Equal(18, english.Length)
           End Sub)
    End Sub

    <Fact>
    Public Sub STOP_ends_the_typing_and_the_next_OK_types_again()
        Ui(Sub()
               Dim f As frmChoose = Choose(2, 1, 286, {})
               ' STOP is clicked once the document holds a verse; each typed verse ends in its number.
               Dim timer As New System.Windows.Forms.Timer With {.Interval = 1}
               AddHandler timer.Tick, Sub()
                                          ' The tick waits until the first verse is in the
                                          ' document, then presses the button, which reads STOP
                                          ' during typing.
                                          If Document.TextLength = 0 Then Exit Sub
                                          timer.Stop()
                                          Assert.Equal("STOP", f.btOK.Text)
                                          f.btOK.PerformClick()
                                      End Sub
               timer.Start()
               f.btOK.PerformClick()
               ' Each typed verse ends in one run of Arabic-Indic digits, so the count of runs is
               ' the number of verses typed. The range proves that typing ended well before all
               ' 286 verses of surah 2.
               Assert.InRange(RegularExpressions.Regex.Matches(Document.Text, "[٠-٩]+").Count, 1, 100)
               Assert.Equal("OK", f.btOK.Text)

               Document.Clear()
               ' After a stop, the next OK starts again from the first requested verse.
               Choose(1, 1, 1, {}).btOK.PerformClick()
               Assert.Equal(DataLine("asli.txt", 1) & " ١", Document.Lines(0).Trim())
           End Sub)
    End Sub
End Class
