' Searches a verse corpus held in the shared arrays arabgundul and translation, lists each hit in
' lstHasil as "[name:verse]", and colours the matching words when a hit is selected. On load the
' form builds the mark table, then Timer1 fills arabgundul from asli.txt through hapustanda and
' fills cbTranslation, whose selection loads translation through IsiTranslation. cbSearch_Click
' walks every global verse index, picks the Arabic or translation text by opQuran/opTrans, and
' hands matching to wordsearch or freeSearch. Those helpers write the global index into itung, so
' list row n maps to verse itung(n). The search state lives in form fields that the loop writes
' and the helpers and highlight code read.
Option Explicit On

Imports System.Windows.Forms.SelectionMode
Imports System.Runtime.InteropServices
Imports office = Microsoft.Office.Core
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word 'here is namespace for reference to Word.
Public Class frmSearch
    ''' <summary>
    ''' Start offset and length of one word to colour in RichTextBox1, filled and consumed only
    ''' inside lstHasil_SelectedIndexChanged.
    ''' </summary>
    Private Structure warnain
        Dim st As Integer ' for marking word in text qr an
        Dim pan As Integer
    End Structure
    ''' <summary>
    ''' Maps each lstHasil row to the global verse index it came from; every later step that acts on
    ''' a selected hit reads through it.
    ''' </summary>
    Dim itung() As Integer 'ayah ke berapa
    ''' <summary>
    ''' Characters that hapustanda deletes; frmSearch_Load fills slots 0 to 34.
    ''' </summary>
    Dim tandabaca(35) As String 'pembersihan tanda baca
    Dim fontarab As New System.Drawing.Font("KFGQPC Uthmanic Script HAFS", 14)
    Dim fontnormal As New System.Drawing.Font("Arial", 10)
    ''' <summary>
    ''' Query of the current search, trimmed, and passed through hapustanda in Quran mode; the
    ''' highlight code reads it later, so it keeps the last search's query.
    ''' </summary>
    Dim ygdisearch As String = ""
    Dim h As String = ""
    Dim currAyahText As String = ""
    Dim currSurah As Integer
    Dim currPositionSearchAyah As Integer
    Private count As Integer = 0
    Dim temu As Boolean
    ''' <summary>
    ''' Name of the translation file last loaded by opTrans_CheckedChanged, used to skip rereading
    ''' the same file.
    ''' </summary>
    Dim ct As String

    ''' <summary>
    ''' Pads each line with a space on both ends before stripping, so wordsearch can match the first
    ''' or last word by looking for the word with spaces around it. It sets filenya's path and file
    ''' name first because other code changes the shared FileName.
    ''' </summary>
    Public Sub IsiArabGundul() ' arab gundul 
        Dim H As String
        Dim i As Integer
        Me.Cursor = Cursors.WaitCursor
        filenya.path = App_Path()
        filenya.FileName = "\asli.txt"
        For i = 1 To 6236
            H = " " & filenya.Isi2(i) & " "
            arabgundul(i) = hapustanda(H)
            System.Windows.Forms.Application.DoEvents()
        Next

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads whatever file filenya currently points to, so callers set filenya.FileName first.
    ''' Spacing out hyphens turns "a-b" into " a - b ", making each part a separate word for
    ''' wordsearch; lstHasil_SelectedIndexChanged undoes this with Replace(" - ", "-") for display.
    ''' </summary>
    Public Sub IsiTranslation() 'load translation 
        Dim H As String
        Dim i As Integer


        For i = 1 To 6236
            H = " " & filenya.Isi2(i) & " "
            H = H.Replace("-", " - ")
            translation(i) = H
            System.Windows.Forms.Application.DoEvents()
        Next


    End Sub
    ''' <summary>
    ''' Deletes every tandabaca character, then folds the letters in a to a plain alef and one
    ''' letter to ya, so the query and stored text compare equal whatever marks they carry. Both
    ''' arabgundul and the Arabic query go through here, so a change affects both sides alike.
    ''' </summary>
    Public Function hapustanda(ByVal h As String) As String 'ambil teks arab gundul
        Dim i As Integer

        'proses penggantian tanda baca dan huruf
        For i = 0 To 34
            h = h.Replace(tandabaca(i), "")
        Next

        Dim a As String
        a = "آأإٱٲٳ"
        ' The bound 5 matches the six characters of a; adding a letter means raising it.
        For i = 0 To 5
            h = h.Replace(a.Substring(i, 1), "ا")
        Next

        h = h.Replace("ى", "ي") 'sama-sama ya pd arab dan farsi


        Return h
    End Function
   
    ''' <summary>
    ''' Switches input to the translation box, clears results and the keyboard button, and reloads
    ''' translation only when the selected file differs from ct.
    ''' </summary>
    Private Sub opTrans_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opTrans.CheckedChanged
        'quran hanya searching di arab gundul
        If opTrans.Checked Then
            lagiisi = True
       
            cbTranslation.Visible = True
            txtSearchq.Visible = False
            txtSearch.Visible = True
            txtSearch.Text = ""
            lstHasil.Items.Clear()
            RichTextBox1.Text = ""
            RichTextBox2.Text = ""
            RichTextBox2.Visible = False
            RichTextBox1.Visible = True
            btKb.Enabled = False

            ' Comparing against ct avoids rereading a file already held in translation.
            If cbTranslation.SelectedIndex >= 0 And ct <> cbTranslation.Text Then
                'kalau iya ganti belum, maka gantikan isi translation dengan yg baru
                Me.Cursor = Cursors.WaitCursor
                filenya.FileName = "\Translation\" & cbTranslation.Text

                IsiTranslation()
                Me.Cursor = Cursors.Default
                ct = cbTranslation.Text 'sekarang translation sudah diisi dgn file yg skrang denagan h cbtranselection.text
            End If
   
        End If
    End Sub

    ''' <summary>
    ''' Switches input to the Arabic box and enables the on-screen keyboard; translation keeps its
    ''' current contents.
    ''' </summary>
    Private Sub opQuran_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opQuran.CheckedChanged
        If opQuran.Checked Then
            cbTranslation.Visible = False
            txtSearchq.Visible = True
            txtSearch.Visible = False
            txtSearchq.Text = ""
            btKb.Enabled = True
            lstHasil.Items.Clear()
            RichTextBox1.Text = ""
            RichTextBox2.Text = ""
            RichTextBox2.Visible = False
            RichTextBox1.Visible = True

        End If
        
    End Sub
    Dim words() As String
    ''' <summary>
    ''' cbSearch is the Search/Stop button.
    ''' </summary>
    Private Sub cbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSearch.Click
        ' The same button starts and stops. A click while it reads "Stop" sets the text back to
        ' "Search"; the running loop calls DoEvents each pass, sees the change and exits.
        If cbSearch.Text = "Search" Then


            'diawal search
            cbGet.Enabled = False
            lbcount.Text = ""
            RichTextBox1.Text = ""
            'kalau translation diselect harus translationnya(terjemah) !
            If opTrans.Checked And cbTranslation.SelectedIndex < 0 Then
                MsgBox("Please select the translation!", MsgBoxStyle.Information)
                cbTranslation.Focus()
                Exit Sub
            End If

            '======================================================================
            cbSearch.Text = "Stop"
            lstHasil.Items.Clear()

            count = 0
            temu = False 'kalau word , nah sama semua kata harus ada di dalam ayat yg ditemukan( membaca ayat sampe akhir /tidak?)
            ' Global verse indices start at 1 and the loop runs to 6236.
            currPositionSearchAyah = 1

            Do
                ' Grows itung by one slot every pass so itung(count) exists whenever a helper
                ' records a hit; after three hits it has slots 0 to 3, with slot 3 waiting.
                ReDim Preserve itung(count)

                currSurah = carisurah(currPositionSearchAyah) ' no surah

                ' contoh : kalimat c1 c2 c3 
                ' ketemu = 1 .. 2, 1=1 dan 2=2


                'SINI ! ARAB GUNDUL BELUM DIHAPUS DENGAN HURUF ARAB FARSI, KARENA Lebih efisien dan proses pencarian cepat
                If opTrans.Checked Then
                    ' Only the verse text is lowered here; wordsearch and freeSearch lower the
                    ' query.
                    currAyahText = translation(currPositionSearchAyah).ToLower
                    ygdisearch = txtSearch.Text.Trim

                Else
                    currAyahText = arabgundul(currPositionSearchAyah)
                    ' The Arabic query is stripped the same way as arabgundul so both sides
                    ' compare alike.
                    ygdisearch = hapustanda(txtSearchq.Text.Trim)

                End If
                ' An empty query lists every verse.
                If ygdisearch.Trim.Length = 0 Then
                    ' The verse number shown is the global index minus surat(currSurah).pos_ayat;
                    ' with pos_ayat 7 and global index 9 the label ends in ":2".
                    lstHasil.Items.Add("[" & surat(currSurah).nama_dun & ":" & currPositionSearchAyah - surat(currSurah).pos_ayat & "]")
                    itung(count) = currPositionSearchAyah
                    count = count + 1

                Else
                    If opWord.Checked Then
                        wordsearch()
                    ElseIf opFree.Checked Then
                        freeSearch()

                    ElseIf opRoot.Checked Then

                    End If
                End If


                ' Selecting the first hit as soon as it appears fires
                ' lstHasil_SelectedIndexChanged, so it is displayed while the scan continues.
                If count = 1 Then
                    lstHasil.SelectedIndex = 0
                End If
                System.Windows.Forms.Application.DoEvents()
                lbcount.Text = count & " ayah found"
                ' Stop ends the scan here, skipping the block below that re-enables the buttons.
                If cbSearch.Text = "Search" Then Exit Sub

                currPositionSearchAyah = currPositionSearchAyah + 1

            Loop While currPositionSearchAyah <= 6236

            cbSearch.Enabled = True
            lstHasil.Enabled = True
            cbGet.Enabled = True
            cbSearch.Text = "Search"
        Else
            cbSearch.Text = "Search"
        End If
        
    End Sub

    ''' <summary>
    ''' In Quran mode, finds which words of the stripped verse equal a search word, rebuilds
    ''' RichTextBox1 from the original line word by word to learn each word's offset, then colours
    ''' those words. This pairing assumes the original line and its arabgundul entry split into the
    ''' same number of space-separated words, so word j in one is word j in the other.
    ''' </summary>
    Private Sub lstHasil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstHasil.SelectedIndexChanged
        Dim arrword() As Integer
        Dim h As String
        Dim h2 As String
        Dim a() As String
        Dim b() As String

        Dim j, j2 As Integer
        Dim k As Integer = 0
        Dim boom As Integer
        Dim posisiwarna() As warnain

        'proses tampilkan hasil search di lstbox
        If opQuran.Checked Then

            RichTextBox1.Visible = True
            RichTextBox2.Visible = False
            filenya.FileName = "\asli.txt"
            h = filenya(itung(lstHasil.SelectedIndex))

            h2 = arabgundul(itung(lstHasil.SelectedIndex)).Trim

            a = h2.Split(" ")
            ' arrword keeps the indices of matching verse words in ascending order, since j only
            ' grows; k counts them.
            ReDim arrword(0)
            ' Every mode shows the hit's translation in the view that a click swaps to.
            RichTextBox2.Text = translation(itung(lstHasil.SelectedIndex)).Replace(" - ", "-").Trim

            If opWord.Checked Then
                'ist (8) word search

                'pembandingan kata kunci dan setiap kata yang ada di ayat
                If a IsNot Nothing Then
                    For j = 0 To UBound(a)
                        If words IsNot Nothing Then
                            For j2 = 0 To UBound(words)
                                ' Exit For records each verse word once even when it equals
                                ' several query words.
                                If a(j) = words(j2) Then
                                    ReDim Preserve arrword(k)
                                    arrword(k) = j 'indeks katanya dimasukkan dlm array 
                                    k = k + 1
                                    Exit For
                                End If

                            Next
                        End If
                    Next
                End If

            ElseIf opFree.Checked Then
                ' Free mode has its own character-based highlighting.
                displayFree()
                Exit Sub

            ElseIf opRoot.Checked Then

            End If

            RichTextBox1.Text = h2
            Dim j3 As Integer = 0

            h = h.Trim
            b = h.Split(" ")
            ' boom holds the offset where the next word will start in RichTextBox1.
            boom = 0

            RichTextBox1.Text = ""
            ' One slot per matched word; with k = 0 this gives an empty array and the colouring
            ' loop below does nothing.
            ReDim posisiwarna(k - 1)
            'word searching
            For j = 0 To UBound(b)
                If j = 0 Then
                    RichTextBox1.Text = b(j)
                Else

                    RichTextBox1.Text = RichTextBox1.Text & " " & b(j)
                End If

                If k > 0 Then
                    ' With arrword = {1, 3}, at j = 1 the offset of word 1 is stored and j3 moves
                    ' to 1; at j = 3 the second is stored and j3 stays on the last index.
                    If arrword(j3) = j Then
                        posisiwarna(j3).st = boom
                        posisiwarna(j3).pan = b(j).Length
                        If j3 < UBound(arrword) Then
                            j3 = j3 + 1
                        End If
                    End If
                End If
                ' The + 1 skips the space that joins the next word.
                boom = RichTextBox1.Text.Length + 1
            Next
            RichTextBox1.Text = RichTextBox1.Text & "  "
            For j = 0 To UBound(posisiwarna)
                RichTextBox1.SelectionStart = posisiwarna(j).st
                RichTextBox1.SelectionLength = posisiwarna(j).pan
                RichTextBox1.SelectionColor = Color.Blue
            Next


        Else
            RichTextBox1.Visible = False
            RichTextBox2.Visible = True
            filenya.FileName = "\asli.txt"
            RichTextBox1.Text = filenya(itung(lstHasil.SelectedIndex))
            RichTextBox2.Text = translation(itung(lstHasil.SelectedIndex)).Replace(" - ", "-").Trim

            ' Resets the whole text to black so colours from the previous hit do not remain.
            RichTextBox2.SelectionStart = 0
            RichTextBox2.SelectionLength = RichTextBox2.Text.Length
            RichTextBox2.SelectionColor = Color.Black


            If opWord.Checked Then
                'translation word search or Free search


                If words IsNot Nothing Then
                    For j2 = 0 To UBound(words)


                        boom = -1
                        Do
                            ' Find selects each whole-word match from just after the previous one
                            ' and returns -1 when none is left; without MatchCase it ignores case.
                            boom = RichTextBox2.Find(words(j2), boom + 1, RichTextBoxFinds.WholeWord)


                            If boom > -1 Then
                                RichTextBox2.SelectionStart = boom
                                RichTextBox2.SelectionLength = Len(words(j2))

                                RichTextBox2.SelectionColor = Color.Blue
                            End If
                        Loop While boom >= 0

                    Next
                End If
            Else


                boom = -1
                Do

                    ' Outside word mode the whole query is found as a plain substring, so partial
                    ' words are coloured too.
                    boom = RichTextBox2.Find(ygdisearch, boom + 1, RichTextBoxFinds.None)


                    If boom > -1 Then
                        RichTextBox2.SelectionStart = boom
                        RichTextBox2.SelectionLength = Len(ygdisearch)

                        RichTextBox2.SelectionColor = Color.Blue
                    End If
                Loop While boom >= 0


            End If
        End If
        cbGet.Enabled = True


    End Sub

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'buat solusi tanda fathah dan teman-teman
        Try

            'buat tampilan awal form
            Dim i As Integer
            prepare()
            For i = 0 To 19
                ' i = 0 gives ChrW(1611) and i = 19 gives ChrW(1630), twenty consecutive
                ' characters.
                tandabaca(i) = ChrW(1611 + i)


            Next
            tandabaca(20) = "ٰ"
            For i = 21 To 34
                ' i = 21 gives ChrW(1759) and i = 34 gives ChrW(1772).
                tandabaca(i) = ChrW(i + 1738)
            Next
            '================================================================
            filenya.path = App_Path()


            ' Centres the form in the primary screen's working area.
            Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2

            lagiisi = True 'sudah ada file de da

            ' The slow loading runs in Timer1_Tick, so the form can appear first.
            Timer1.Enabled = True

            lagiisi = False
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        


     
   
    End Sub

    ''' <summary>
    ''' Changing the translation clears both query boxes and reloads translation from the chosen
    ''' file, setting filenya's path and name first as IsiTranslation needs.
    ''' </summary>
    Private Sub cbTranslation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTranslation.SelectedIndexChanged
        txtSearchq.Text = ""
        txtSearch.Text = ""
        If cbTranslation.SelectedIndex >= 0 Then
            filenya.path = App_Path()
            filenya.FileName = "\Translation\" & cbTranslation.Text
            Me.Cursor = Cursors.WaitCursor
            IsiTranslation()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Shows frmKeyboard modally, then copies the shared txs value into the Arabic box and starts a
    ''' search at once.
    ''' </summary>
    Private Sub btKb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btKb.Click
        Dim frmkb As New frmKeyboard
        'buat tampilan keyboard!
        lagiKey = True
        frmkb.TextBox1.Text = ""
        frmkb.ShowDialog()
        txtSearchq.Text = txs
        cbSearch.PerformClick()
        applicationObject.Activate()
    End Sub

    ''' <summary>
    ''' Turns the selected hit into a surah and verse number, stores them in shared fields with the
    ''' translation name, and opens frmChoose with boxes matching the current mode.
    ''' </summary>
    Private Sub cbGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGet.Click
        If lstHasil.Items.Count = 0 Then Exit Sub
        dariTemen = True
        surahnumber = carisurah(itung(lstHasil.SelectedIndex))
        cuterjemah = cbTranslation.SelectedItem
        ayatfrom = itung(lstHasil.SelectedIndex) - surat(surahnumber).pos_ayat
        ayatto = ayatfrom

        showc = False
        frmcho = New frmChoose
        frmcho.Show()
        If opQuran.Checked Then
            frmcho.chQuran.Checked = True
        Else
            frmcho.chQuran.Checked = False
        End If
        If opTrans.Checked Then
            frmcho.chTranslation.Checked = True
        Else
            frmcho.chTranslation.Checked = False
        End If
        ' Verse numbers start at 1 and list indices at 0, hence the - 1.
        frmcho.cbFrom.SelectedIndex = ayatfrom - 1
        frmcho.cbTo.SelectedIndex = 0

                
    End Sub

    ''' <summary>
    ''' With one word the verse must contain it between spaces; because stored text is padded at
    ''' both ends, this matches whole words only, so "lord" does not match "lords". With several
    ''' words, all must appear in any order, and the first missing word ends the check.
    ''' </summary>
    Public Sub wordsearch()
       'pemisahan kata(words)
        words = ygdisearch.Split(" ")
        'pencarian ayat

        If UBound(words) = 0 Then 'hanya satu kata
            'jika kata ditemukan dan merupakan kata dimaksud
            If currAyahText.IndexOf(" " & words(0).ToLower & " ") >= 0 Then
                lstHasil.Items.Add("[" & surat(currSurah).nama_dun & ":" & currPositionSearchAyah - surat(currSurah).pos_ayat & "]")
                itung(count) = currPositionSearchAyah
                count = count + 1
            End If

        Else 'lebih dari satu kata

            Dim i As Integer

            For i = 0 To UBound(words)
                'jika kata ditemukan dan merupakan kata dimaksud
                If currAyahText.IndexOf(" " & words(i).ToLower & " ") >= 0 Then
                    temu = True
                Else
                    temu = False
                    Exit For
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
            ' temu is cleared after a hit so the next verse starts fresh.
            If temu = True Then
                lstHasil.Items.Add("[" & surat(currSurah).nama_dun & ":" & currPositionSearchAyah - surat(currSurah).pos_ayat & "]")
                itung(count) = currPositionSearchAyah
                count = count + 1
                temu = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in the translation box runs the search.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        '13 keycode of enter fn FARSI
        If e.KeyChar = vbCr Then
            cbSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the Arabic box runs the search.
    ''' </summary>
    Private Sub txtSearchq_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchq.KeyPress
        'Fn TO ARAB
        If e.KeyChar = vbCr Then
            cbSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Plain substring test on the trimmed, lowered query, so a match can fall inside a word or
    ''' span several words.
    ''' </summary>
    Public Sub freeSearch()

        words = ygdisearch.Split(" ")
        If currAyahText.IndexOf(ygdisearch.Trim.ToLower) >= 0 Then
            lstHasil.Items.Add("[" & surat(currSurah).nama_dun & ":" & currPositionSearchAyah - surat(currSurah).pos_ayat & "]")
            itung(count) = currPositionSearchAyah
            count = count + 1
        End If
       

    End Sub

    ''' <summary>
    ''' Shows the original marked line and colours each place where the query's characters occur in
    ''' order, each within 3 positions of the previous one, so up to two other characters may sit
    ''' between them. For query "ab" on text "a--b", "a" is at 0 and "b" at 3, a gap of 3, so
    ''' offsets 0 to 3 are coloured.
    ''' </summary>
    Public Sub displayFree()
        Dim h As String
        Dim h2 As String
        'proses menampilkan hasil seluruh ayat pencarian freesearch

       
        Dim pos, pos2 As Integer
        Dim j As Integer
        h = filenya(itung(lstHasil.SelectedIndex))
        h2 = arabgundul(itung(lstHasil.SelectedIndex)).Trim
        RichTextBox1.Text = h

        Dim found As Boolean
        Dim before As Integer 'setelah find panggil 'before' 
        'ditemukan
        pos = -1

        pos2 = 0
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = RichTextBox1.TextLength
        RichTextBox1.SelectionColor = Color.Black

        ' An empty query leaves the line uncoloured.
        If ygdisearch.Length = 0 Then Exit Sub

        pos = RichTextBox1.Find(ygdisearch.Substring(0, 1), pos + 1, RichTextBoxFinds.None)

        'kata ygdisearch ditemukan
        Do While pos >= 0
            pos2 = pos
            found = False
            For j = 1 To ygdisearch.Length - 1
                before = pos
                pos = RichTextBox1.Find(ygdisearch.Substring(j, 1), pos + 1, RichTextBoxFinds.None)


                ' found becomes True when the chain breaks, either because a character is missing
                ' or because it is too far away.
                If pos = -1 Or pos - before > 3 Then
                    found = True 'kata duluan ditemukan
                    ' Going back to the chain's start lets the next scan begin just after this
                    ' starting character.
                    pos = pos2

                    Exit For
                End If

            Next
            'kadang-kadang " keluar juga
            If found = False Then
                RichTextBox1.SelectionStart = pos2
                ' The length runs from the first to the last matched character inclusive.
                RichTextBox1.SelectionLength = pos - pos2 + 1
                RichTextBox1.SelectionColor = Color.Blue
                found = False
            End If


            ' Stops once nothing is left to search after the current position.
            If pos = -1 Or pos >= RichTextBox1.TextLength - 1 Then Exit Do
            pos = RichTextBox1.Find(ygdisearch.Substring(0, 1), pos + 1, RichTextBoxFinds.None)
        Loop

    End Sub

    ''' <summary>
    ''' Runs once, because it disables itself at once; lagiisi stops it from running while other
    ''' loading is in progress. If no default translation is saved, the first .txt that Dir finds in
    ''' Translation becomes the default. Setting SelectedIndex fires
    ''' cbTranslation_SelectedIndexChanged, which loads that file; m stays 0 when no list entry
    ''' matches the default.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim j As Integer
         
        Dim m As Integer
        Timer1.Enabled = False
        If lagiisi = True Then Exit Sub
        lagiisi = True

        IsiArabGundul() 'isi arab gundul

        lagiisi = False
        If My.Settings.DefaulTranslation = "" Then
            My.Settings.DefaulTranslation = Dir(App_Path() & "\Translation\*.txt")
            My.Settings.Save()
        End If
        

        cbTranslation.Items.Clear()
        For j = 0 To jmlter
            
            cbTranslation.Items.Add(listTerjemah(j))
            If listTerjemah(j) = My.Settings.DefaulTranslation Then m = j
     
        Next
        cbTranslation.SelectedIndex = m
     

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Clicking either box swaps to the other, switching between Arabic and translation.
    ''' </summary>
    Private Sub RichTextBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox2.Click
        RichTextBox1.Visible = True
        RichTextBox2.Visible = False
    End Sub

    Private Sub RichTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.Click
        RichTextBox1.Visible = False
        RichTextBox2.Visible = True

    End Sub

    ''' <summary>
    ''' Passes the selected hit's surah and verse number to GetAyatM.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
     
        If lstHasil.Items.Count > 0 Then
            surahnumber = carisurah(itung(lstHasil.SelectedIndex))
            ayatfrom = itung(lstHasil.SelectedIndex) - surat(surahnumber).pos_ayat
            GetAyatM(surahnumber, ayatfrom)
        End If


    End Sub

    ''' <summary>
    ''' Sets curTerjamah to the chosen translation file, then asks GetTerjemahM for that single
    ''' verse, since from and to are equal.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If lstHasil.Items.Count > 0 Then
            surahnumber = carisurah(itung(lstHasil.SelectedIndex))
            ayatfrom = itung(lstHasil.SelectedIndex) - surat(surahnumber).pos_ayat

            curTerjamah = "\Translation\" & cbTranslation.Text
            GetTerjemahM(surahnumber, ayatfrom, ayatfrom)
        End If
    End Sub

    
End Class
