''' <summary>One test a job, each run from where a user starts it: the Al-Quran menu or a shortcut.</summary>
Public Class JobTests
    ''' <summary>
    ''' OfType keeps only the ToolStripMenuItem entries, so anything else on a menu, such as a
    ''' separator, never appears among the captions compared below.
    ''' </summary>
    Private Shared Function Captions(ByVal rightClick As Boolean) As String()
        Return MenuItems(rightClick).OfType(Of ToolStripMenuItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub Start_puts_up_the_menus_and_loads_the_lists_and_shutdown_unhooks()
        Ui(Sub()
               ' The main menu has five commands in this order. The right-click menu on the next
               ' line has the same commands without Setting.
               Assert.Equal({"Get Arabic or Translation of Al-Quran", "Browse Al-Quran", "Search Al-Quran", "Setting", "About"}, Captions(False))
               Assert.Equal({"Get Arabic or Translation of Al-Quran", "Browse Al-Quran", "Search Al-Quran", "About"}, Captions(True))
               ' The first command shows Ctrl+Alt+Q as its shortcut, the same chord that opens
               ' frmChoose in Shortcuts_open_the_forms.
               Assert.Equal("Ctrl+Alt+Q", CType(MenuItems(False)(0), ToolStripMenuItem).ShortcutKeyDisplayString)
               ' The surah table is indexed by surah number from 1, not from 0. Each entry's
               ' pos_ayat counts the verses before that surah, so verse 114:1 is absolute verse
               ' 6230 + 1 = 6231.
               Assert.Equal("Al-Baqarah", surat(2).nama_dun)
               Assert.Equal("الناس", surat(114).nama_arabic)
               Assert.Equal(6230, surat(114).pos_ayat)
               Assert.Equal(2, jmlter)
               ' The list is sorted before comparing, so the assertion does not depend on the
               ' order in which the translation files were listed.
               Assert.Equal({"English.txt", "Indonesian.txt", "R2L Urdu.txt"}, listTerjemah.OrderBy(Function(n) n).ToArray())

               ' After shutdown the Ctrl+Q chord must open nothing, which shows the key hook is
               ' really released.
               connect.OnBeginShutdown(custom)
               PressKeys(Keys.ControlKey, Keys.Q)
               Assert.Null(OpenForm(Of frmBrowse)())
               ' A new start removes the menus of the one before and hooks the keys again.
               connect.OnStartupComplete(custom)
               ' Assert.Single with a predicate fails if a second "Al-Quran" entry was added
               ' beside the old one, so a restart must not stack duplicate menus.
               Assert.Single(word.MainMenuStrip.Items.Cast(Of ToolStripItem)(), Function(i) i.Text = "Al-Quran")
               PressKeys(Keys.ControlKey, Keys.Q)
               Assert.NotNull(OpenForm(Of frmBrowse)())
           End Sub)
    End Sub

    <Fact>
    Public Sub Choose_types_a_verse_range_in_Arabic_and_its_translation()
        Ui(Sub()
               ' This asks for surah 2, verse 255 to 255, with only the English translation.
               Dim f As frmChoose = Choose(2, 255, 255, {"English.txt"})
               f.btOK.PerformClick()

               ' Three lines are expected: the Arabic verse, its numbered translation, and the
               ' empty line left after the last line break.
               Dim lines() As String = Document.Lines
               ' Absolute verse 262 is 2:255, because surah 2 starts after the 7 verses of surah
               ' 1: 7 + 255 = 262. The Arabic-Indic verse number follows the text after a space.
               Assert.Equal(DataLine("asli.txt", 262) & " ٢٥٥", lines(0).Trim())
               Assert.StartsWith("255. Allah - there is no deity except Him", lines(1))
               Assert.Equal(3, lines.Length)
               ' A completed OK closes and disposes the form. Compare the refused OK in RuleTests,
               ' which leaves it open.
               Assert.True(f.IsDisposed)
           End Sub)
    End Sub

    <Fact>
    Public Sub Browse_shows_a_verse_and_types_it()
        Ui(Sub()
               ClickMenu("Browse Al-Quran")
               Dim f As frmBrowse = OpenForm(Of frmBrowse)()
               ' The translation is picked before the surah, so choosing the surah must already
               ' show the Indonesian text.
               f.cbTranslation.SelectedItem = "Indonesian.txt"
               ' The list index is zero-based, so index 111 is surah 112. Its first verse is
               ' absolute verse 6222, one past its pos_ayat of 6221.
               f.lstSurat.SelectedIndex = 111
               Dim arabic As String = DataLine("asli.txt", 6222) & " ١"
               Assert.Equal(arabic, f.txtDisplay.Text.Trim())
               Assert.Equal("Katakanlah (Muhammad), ""Dialah Allah, Yang Maha Esa", f.txtDisplayT.Text)

               ' These two clicks together type the displayed verse and its translation. The
               ' translation line is prefixed with the verse number, "1. ".
               f.Button1.PerformClick()
               f.Button3.PerformClick()
               Assert.Equal({arabic, "1. Katakanlah (Muhammad), ""Dialah Allah, Yang Maha Esa", ""}, Document.Lines.Select(Function(l) l.Trim()).ToArray())

               ' Button2 opens frmChoose already set to the surah and verse being shown. It is the
               ' same list index 111, with verse 1 to 1.
               f.Button2.PerformClick()
               Dim c As frmChoose = OpenForm(Of frmChoose)()
               Assert.Equal(111, c.cbSurat.SelectedIndex)
               Assert.Equal(1, c.cbFrom.SelectedItem)
               Assert.Equal(1, c.cbTo.SelectedItem)
           End Sub)
    End Sub

    <Fact>
    Public Sub Search_finds_what_the_keyboard_typed_shows_it_coloured_and_types_it()
        Ui(Sub()
               Dim f As frmSearch = OpenSearch()
               f.cbTranslation.SelectedItem = "English.txt"
               ' This points at the Urdu file although English is selected. The typed translation
               ' below still comes out English.
               curTerjamah = "\Translation\R2L Urdu.txt"

               ' The keyboard form is modal, so its buttons are clicked by caption while it is
               ' open. Its OK then copies the spelled word into txtSearchq.
               Modal("frmKeyboard", Sub() f.btKb.PerformClick(),
                     Sub(kb)
                         Dim keys As Control.ControlCollection = CType(kb, frmKeyboard).FlowLayoutPanel1.Controls
                         For Each letter As String In {"ا", "ل", "ح", "م", "د"}
                             keys.Cast(Of Button)().Single(Function(b) b.Text = letter).PerformClick()
                         Next
                         Assert.Equal("الحمد", CType(kb, frmKeyboard).TextBox1.Text)
                         CType(kb, frmKeyboard).btOK.PerformClick()
                     End Sub)
               Assert.Equal("الحمد", f.txtSearchq.Text)
               ' The count label reports the number of matching verses, and the first hit is verse
               ' 2 of surah 1.
               Assert.Equal("25 ayah found", f.lbcount.Text)
               Assert.Equal("[Al-Fatihah:2]", f.lstHasil.Items(0))
               ' The hit is the first word, coloured blue.
               Dim arabic As String = DataLine("asli.txt", 2)
               Assert.Equal(arabic, f.RichTextBox1.Text.Trim())
               ' This selects only the first word, from 0 to its first space, because that word is
               ' the match that must be coloured.
               f.RichTextBox1.Select(0, arabic.IndexOf(" "))
               Assert.Equal(System.Drawing.Color.Blue, f.RichTextBox1.SelectionColor)

               f.Button1.PerformClick()
               f.Button2.PerformClick()
               ' The typed translation carries "2. ", the verse number of the hit, not its
               ' position in the hit list.
               Assert.Equal({arabic & " ٢", "2. [All] praise is [due] to Allah, Lord of the worlds", ""}, Document.Lines.Select(Function(l) l.Trim()).ToArray())

               ' cbGet opens frmChoose for the selected hit. Surah index 0 is Al-Fatihah and the
               ' start verse is 2.
               f.cbGet.PerformClick()
               Dim c As frmChoose = OpenForm(Of frmChoose)()
               Assert.Equal(0, c.cbSurat.SelectedIndex)
               Assert.Equal(2, c.cbFrom.SelectedItem)
           End Sub)
    End Sub

    <Fact>
    Public Sub Setting_shows_the_stored_values_and_Save_keeps_new_ones()
        Ui(Sub()
               Modal("frmSetting", Sub() ClickMenu("Setting"),
                     Sub(form)
                         Dim f As frmSetting = CType(form, frmSetting)
                         ' These are the values the form shows before any change: Arabic size 18,
                         ' translation size 12, font Arial.
                         Assert.Equal({"18", "12", "Arial"}, {f.txtArabicSize.Text, f.txtTrFontSize.Text, f.cbTranslationFName.Text})
                         f.txtArabicSize.Text = "22"
                         f.chArabicBold.Checked = True
                         f.txtTrFontSize.Text = "14"
                         f.cbTranslationFName.Text = "Tahoma"
                         f.chTrFontBold.Checked = True
                         ' The default translation is set through the control named cbTransaction,
                         ' and it is stored under DefaulTranslation.
                         f.cbTransaction.Text = "English.txt"
                         f.Button1.PerformClick()
                         Assert.False(f.Visible)
                     End Sub)
               Try
                   ' The next start reads what Save wrote to the user's settings file, all seven settings.
                   Dim userConfig As String = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories) _
                       .Where(Function(c) File.ReadAllText(c).Contains("QuranInMsWordVer2.My.MySettings")).OrderBy(Function(c) File.GetLastWriteTimeUtc(c)).Last()
                   ' Each setting element becomes a name-to-value pair. A setting without a value
                   ' element would throw here.
                   Dim stored As Dictionary(Of String, String) = Xml.Linq.XDocument.Load(userConfig).Descendants("setting").ToDictionary(Function(s) s.Attribute("name").Value, Function(s) s.Element("value").Value)
                   ' ArabicFont keeps its stored value because the form never edited it. The keys
                   ' must match the stored spellings exactly, including TranlationFontBold and
                   ' DefaulTranslation.
                   Assert.Equal(New Dictionary(Of String, String) From {{"ArabicFont", "KFGQPC Uthmanic Script HAFS"}, {"ArabicFontSize", "22"}, {"ArabicFontBold", "True"},
                                {"TranslationFont", "Tahoma"}, {"TranslationSize", "14"}, {"TranlationFontBold", "True"}, {"DefaulTranslation", "English.txt"}}, stored)
               Finally
                   ' Reset sits in Finally so that later tests still see 18, 12 and Arial even
                   ' when an assertion above fails.
                   Global.QuranInMsWordVer2.My.MySettings.Default.Reset()
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub About_opens_from_both_menus()
        Ui(Sub()
               ClickMenu("About")
               Dim f As About = OpenForm(Of About)()
               Assert.Equal("QuranInMsWordVer2", f.lbName.Text)
               Assert.Equal("Version 1.0.0.0", f.lbVersion.Text)
               f.btOK.PerformClick()
               Assert.True(f.IsDisposed)

               ' From the right-click menu the About box opens modally, so it is closed from
               ' inside the handler rather than found afterwards.
               Modal("About", Sub() ClickMenu("About", True), Sub(a) CType(a, About).btOK.PerformClick())
           End Sub)
    End Sub

    <Fact>
    Public Sub Shortcuts_open_the_forms()
        Ui(Sub()
               ' Q without a modifier must open nothing, so the count of open forms stays at one.
               PressKeys(Keys.Q)
               Assert.Equal(1, System.Windows.Forms.Application.OpenForms.Count)
               ' Keys.Menu is the Alt key. Each chord opens a different form and sets pil:
               ' Ctrl+Alt+Q gives 1, Ctrl+Q gives 2, Alt+Q gives 3.
               PressKeys(Keys.ControlKey, Keys.Menu, Keys.Q)
               Assert.NotNull(OpenForm(Of frmChoose)())
               Assert.Equal(1, pil)
               PressKeys(Keys.ControlKey, Keys.Q)
               Assert.NotNull(OpenForm(Of frmBrowse)())
               Assert.Equal(2, pil)
               PressKeys(Keys.Menu, Keys.Q)
               Assert.NotNull(OpenForm(Of frmSearch)())
               Assert.Equal(3, pil)
           End Sub)
    End Sub
End Class
