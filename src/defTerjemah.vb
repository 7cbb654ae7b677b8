' Reads a text file line by line through a byte-offset index, and types decoded passages and pages
' from a separate encoded data folder into the active Word document. Setting path and then
' FileName detects the file's encoding from its leading bytes, stores that kind and the line-end
' length in jenis and pjMark, and writes a companion .idx file of 4-byte line start positions if
' none exists yet. Isi and Isi2 then use two consecutive index records to cut one line out of the
' file and convert it to a String. The remaining methods open fixed-name index files under path,
' use each record's start and length to read from outpage.txt, decode the bytes with tulisan and
' insert the result at the Word selection.
Imports Word = Microsoft.Office.Interop.Word

Public Class defTerjemah
    Private newPropertyValue As String
    ''' <summary>
    ''' One Integer field, so each record is 4 bytes, matching the record length 4 used when the
    ''' .idx file is written and read.
    ''' </summary>
    Private Structure LineStart
        Dim Pos As Integer
    End Structure

    ''' <summary>
    ''' Full path of the text file: pathnya followed directly by the value given to FileName.
    ''' </summary>
    Private mvarFileName As String
    Private u As Integer
    Private mvarIsi As Object
    ''' <summary>
    ''' Folder prefix set through path; FileName appends to it with no separator, while the other
    ''' readers insert a backslash before their fixed file names.
    ''' </summary>
    Private pathnya As String

    ''' <summary>
    ''' Sets jenis, pjMark and the line-end pattern from the file's first bytes, then, only when no
    ''' .idx file exists, scans the whole file once and writes each line's 1-based start position as
    ''' a 4-byte record. An existing .idx is reused as is, so only the encoding detection runs
    ''' again.
    ''' </summary>
    Private Sub cekIndex()
        Dim UnicodeFF As Byte 'colomb 1
        Dim UnicodeFE As Byte 'colomb 2
        Dim Unicodebf As Byte 'colomb 3
        Dim asalnya As String
        ' Line-end patterns: CR LF in UTF-16 little-endian, CR LF in single bytes, and LF alone.
        Dim _s() As Byte = {13, 0, 10, 0}
        Dim _srn As Byte() = {13, 10}
        Dim _sn As Byte() = {10}
        Dim _t As Byte() = {}
        Dim idx As String
        Dim page As Byte()

        Dim pjgawal As Integer = 0

        Dim low As Long
        Dim fp As Integer

        asalnya = ""

        ' Frees file number 1 in case an earlier call left it open, since FileOpen fails on a
        ' number already in use.
        FileClose(1)

        FileOpen(1, mvarFileName, OpenMode.Binary, OpenAccess.Read)
        FileGet(1, UnicodeFF)
        FileGet(1, UnicodeFE)
        ' Positions are 1-based: after the two-byte FF FE mark the text starts at 3, after the
        ' three-byte EF BB BF mark at 4.
        If UnicodeFF = &HFF And UnicodeFE = &HFE Then
            jenis = 0        ' Asalnya unicode jenisnya String
            pjgawal = 3      ' potong file dimulai setelah pjgawal
            _t = _s
        ElseIf UnicodeFF = &HEF And UnicodeFE = &HBB Then
            FileGet(1, Unicodebf)
            If Unicodebf = &HBF Then
                jenis = 1     ' asalnya UNICODE UTF-8
                pjgawal = 4   ' potong file dimulai setelah pjgawal
                _t = _srn
            End If
        Else
            ' With no mark, a first byte above 7F is treated as UTF-8 with LF line ends, anything
            ' else as single-byte text with CR LF line ends.
            If UnicodeFF > &H7F Then
                jenis = 1        ' asalnya ANSI UNICODE UTF-8
                pjgawal = 1      ' potong file dimulai setelah pjgawal
                _t = _sn
            Else
                jenis = 2        ' Asalnya ANSI
                pjgawal = 1      ' potong file dimulai setelah pjgawal
                _t = _srn
            End If
        End If

        ' Reopening puts the read position back at the start, because the FileGet below fills page
        ' from the current position.
        FileClose(1)

        FileOpen(1, mvarFileName, OpenMode.Binary, OpenAccess.Read)
        ' Line-end length in bytes (4, 2 or 1), used to skip the separator when computing line
        ' starts and sizes.
        pjMark = UBound(_t) + 1
        ' The index name swaps the TXT extension for idx in any of these casings; otherwise the
        ' name is upper-cased and tried again, which also catches mixed casings such as tXt.
        idx = Replace(mvarFileName, "TXT", "idx")
        idx = Replace(idx, "txt", "idx")
        idx = Replace(idx, "Txt", "idx")
        If InStr(idx, "idx") = 0 Then
            idx = idx.ToUpper().Replace("TXT", "idx")
        End If
        ' Dir returns an empty string when the index file does not exist, the only case that
        ' triggers the scan.
        asalnya = Dir(idx)

        ReDim page(LOF(1) - 1)
        If asalnya = vbNullString Then
            FileGet(1, page) ' baca semua
            ' IndexOf works with 0-based array indexes while pjgawal is a 1-based file position,
            ' so the search starts one byte after the line start.
            low = IndexOf(page, _t, pjgawal)
            ' A last line without a line end ends at the end of the file.
            If low < 0 Then low = LOF(1)
            fp = FreeFile()
            ' Record length 4 and record number -1 in FilePut write at the current record, so
            ' successive calls fill records 1, 2, 3 in turn.
            FileOpen(fp, idx, OpenMode.Random, OpenAccess.Write, OpenShare.Default, 4)
            ' After the last line, the Else below writes the position where a next line would start
            ' and ends the scan.
            Do While low > 0
                FilePut(fp, pjgawal, -1)
                ' Converts the separator's 0-based index into the 1-based position just past it.
                ' For ANSI bytes A B CR LF C D the first separator is at index 2, so the next line
                ' starts at 2 + 2 + 1 = 5, and the loop writes 1, 5 and finally 9.
                pjgawal = low + pjMark + 1
                If LOF(1) >= pjgawal Then
                    ' pjgawal - 1 is the 0-based index of the new line's first byte.
                    low = IndexOf(page, _t, pjgawal - 1)
                    If low < 0 Then low = LOF(1)
                Else
                    low = 0
                    FilePut(fp, pjgawal, -1)
                End If
            Loop
        End If
        FileClose(fp)
        FileClose(1)
        asalnya = Dir(mvarFileName)

    End Sub

    ''' <summary>
    ''' Encoding kind set by cekIndex: 0 UTF-16 little-endian, 1 UTF-8, 2 single-byte; Isi and Isi2
    ''' pick their conversion from it.
    ''' </summary>
    Private jenis As Integer


    Public WriteOnly Property path() As String
        Set(ByVal Value As String)
            pathnya = Value
        End Set
    End Property

    Public WriteOnly Property FileName() As String
        Set(ByVal value As String)
            Dim asalnya As String

            ' path must be set first, since the value is appended to pathnya. A name Dir cannot
            ' find leaves mvarFileName set but skips cekIndex, so jenis and pjMark keep their
            ' earlier values.
            mvarFileName = pathnya & value
            asalnya = Dir(mvarFileName)
            If asalnya = "" Then Exit Property

            Call cekIndex()

        End Set
    End Property

    Private pjMark As Integer

    ''' <summary>
    ''' Returns the 0-based index of a full match of pattern at or after start, or -1. Array.IndexOf
    ''' finds each candidate first byte, the inner loop compares the rest, and on a mismatch the
    ''' search resumes one byte past the candidate.
    ''' </summary>
    Private Function IndexOf(ByVal input As Byte(), ByVal pattern As Byte(), Optional ByVal start As Integer = 0) As Integer
        Dim First As Byte = pattern(0)
        Dim i As Integer
        Dim pos As Integer = -1

        ' Janky algorithm
        ' 1. Find the first occurrence of the first character of the pattern
        ' 2. If found, incrementally check the array for the remaining chars
        pos = Array.IndexOf(input, First, start)
        Do While pos > 0
            For i = 0 To pattern.Length - 1
                If pos + i >= input.Length OrElse pattern(i) <> input(pos + i) Then
                    Exit For
                End If
            Next
            ' i reaches pattern.Length only when the For loop finished without Exit For, meaning
            ' every byte matched.
            If i = pattern.Length Then
                Return pos
            End If
            pos = Array.IndexOf(input, First, pos + 1)
        Loop

        Return -1
    End Function

    ''' <summary>
    ''' Record layout for pageayat.idx: two Shorts, an Integer and two more Shorts, 12 bytes, which
    ''' is the record length Len(kulo) passes to FileOpen.
    ''' </summary>
    Public Structure Jengjeng
        Dim Pos As Short
        Dim pan As Short
        Dim sur As Integer
        Dim ayatfrom As Short
        Dim ayatto As Short
    End Structure
    ''' <summary>
    ''' Also keeps the last record read by ambilayatpage.
    ''' </summary>
    Public kulo As Jengjeng

    ''' <summary>
    ''' Turns UTF-8 bytes into UTF-16 little-endian bytes, emitting one two-byte unit per input
    ''' sequence and growing the output by two bytes each time. i counts units, so m = 2i - 1 is the
    ''' high byte and m - 1 the low byte of the current unit.
    ''' </summary>
    Function myUTF82UTF16(ByVal qq() As Byte) As Byte()
        Dim dd(-1) As Byte
        Dim j As Long
        Dim x1 As Byte
        Dim x2 As Byte
        Dim x3 As Byte
        Dim digigit As Byte
        Dim m As Long
        Dim i As Long
        While j <= UBound(qq)
            i = i + 1
            m = i * 2 - 1
            ReDim Preserve dd(m)
            ' Any lead byte of E0 or above takes the three-byte path. For E2 82 AC: x1 = 02, x2 =
            ' 02, x3 = 2C; low byte 2C Or (02 And 3)*64 = AC, high byte 02*16 Or (02 And 3C)/4 =
            ' 20, giving AC 20.
            If qq(j) >= &HE0 Then '3 digit utf8
                x1 = qq(j) And &H1F
                x2 = qq(j + 1) And &H3F
                x3 = qq(j + 2) And &H3F
                digigit = x2 And &H3
                digigit = digigit * 64
                x3 = x3 Or digigit
                digigit = x2 And &H3C
                ' The value is a multiple of 4, so the division is exact and fits back into a
                ' Byte.
                digigit = digigit / 4
                x1 = x1 * 16
                x1 = x1 Or digigit
                dd(m) = x1
                dd(m - 1) = x3
                j = j + 3
            ElseIf qq(j) >= &HC0 Then ' 2 digit utf8
                x1 = qq(j) And &H3F
                x2 = qq(j + 1) And &H3F
                digigit = x1 And &H3
                digigit = digigit * 64
                x3 = digigit Or x2
                digigit = qq(j) And &H3C
                digigit = digigit / 4
                x1 = digigit
                dd(m - 1) = x3
                dd(m) = x1
                j = j + 2
            Else
                dd(m - 1) = qq(j)
                dd(m) = 0
                j = j + 1
            End If
        End While
        Return dd
    End Function

    ''' <summary>
    ''' Widens single-byte text to UTF-16 little-endian by putting each byte in a low byte with a
    ''' zero high byte, so byte value n becomes character code n.
    ''' </summary>
    Function byteToString(ByVal qq() As Byte) As Byte()
        Dim dd(UBound(qq) * 2 + 1) As Byte
        Dim i As Long
        For i = 0 To UBound(qq)
            dd(i * 2) = qq(i)
            dd(i * 2 + 1) = 0
        Next
        Return dd
    End Function


    ''' <summary>
    ''' Same lookup as Isi, but an exception closes the files and returns the text of hsl, an empty
    ''' string when the failure comes before decoding, so callers get no error.
    ''' </summary>
    Public ReadOnly Property Isi2(ByVal ind As Integer) As String
        Get
            Dim firstIDX As LineStart
            Dim nextIDX As LineStart
            Dim _size As Integer
            Dim bb() As Byte
            Dim pp As String
            Dim hsl() As Byte
            Dim idx As String
            Dim fp, fp2 As Integer

            fp = FreeFile()
            idx = Replace(mvarFileName, "TXT", "idx")
            idx = Replace(idx, "txt", "idx")
            idx = Replace(idx, "Txt", "idx")
            If InStr(idx, "idx") = 0 Then
                idx = idx.ToUpper().Replace("TXT", "idx")
            End If

            ReDim hsl(-1)

            'baca indeknya
            Try
                FileOpen(fp, idx, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 4)

                fp2 = FreeFile()
                FileOpen(fp2, mvarFileName, OpenMode.Binary, OpenAccess.Read)

                ' Random-mode record numbers are 1-based: record ind holds the start of line ind
                ' and record ind + 1 the start of the next line.
                FileGet(fp, firstIDX, ind)

                FileGet(fp, nextIDX, ind + 1)

                Seek(fp2, firstIDX.Pos)
                ' When the following record reads as zero, the end is placed so the size below
                ' covers everything from the line start to the end of the file.
                If nextIDX.Pos = 0 Then
                    nextIDX.Pos = LOF(fp2) + 1 + pjMark
                End If

                _size = nextIDX.Pos - firstIDX.Pos - pjMark
                ReDim bb(_size - 1)
                ' jenis from cekIndex chooses the conversion to UTF-16 little-endian bytes that
                ' Encoding.Unicode then reads.
                Select Case jenis
                    Case 0
                        FileGet(fp2, bb, firstIDX.Pos)
                        hsl = bb
                    Case 1
                        FileGet(fp2, bb, firstIDX.Pos)
                        hsl = myUTF82UTF16(bb)
                    Case 2
                        FileGet(fp2, bb, firstIDX.Pos)
                        hsl = byteToString(bb)
                End Select
                FileClose(fp)
                FileClose(fp2)

                pp = System.Text.Encoding.Unicode.GetString(hsl)

            Catch ex As Exception
                nextIDX.Pos = 0
                FileClose(fp)
                ' File number 0 would close every open file.
                If fp2 > 0 Then FileClose(fp2)
                Return System.Text.Encoding.Unicode.GetString(hsl)
            End Try

            Return pp

        End Get
    End Property

    ''' <summary>
    ''' Default property, so object(n) returns line n. Unlike Isi2, exceptions propagate after the
    ''' Finally block closes both file numbers. It depends on jenis and pjMark, so FileName must
    ''' have been set to an existing file first.
    ''' </summary>
    Default Public ReadOnly Property Isi(ByVal ind As Integer) As String
        Get
            Dim firstIDX As LineStart
            Dim nextIDX As LineStart
            Dim _size As Integer
            Dim bb() As Byte
            Dim idx As String
            Dim fp, fp2 As Integer
            Dim pp() As Byte

            fp = FreeFile()
            idx = Replace(mvarFileName, "TXT", "idx")
            idx = Replace(idx, "txt", "idx")
            idx = Replace(idx, "Txt", "idx")
            If InStr(idx, "idx") = 0 Then
                idx = idx.ToUpper().Replace("TXT", "idx")
            End If

            'baca indeknya
            FileOpen(fp, idx, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 4)
            Try
                fp2 = FreeFile()
                FileOpen(fp2, mvarFileName, OpenMode.Binary, OpenAccess.Read)

                FileGet(fp, firstIDX, ind)

                FileGet(fp, nextIDX, ind + 1)

                Seek(fp2, firstIDX.Pos)
                If nextIDX.Pos = 0 Then
                    nextIDX.Pos = LOF(fp2) + 1 + pjMark
                End If

                _size = nextIDX.Pos - firstIDX.Pos - pjMark
                ReDim bb(_size - 1)
                ReDim pp(-1)
                Select Case jenis
                    Case 0
                        FileGet(fp2, bb, firstIDX.Pos)
                        pp = bb
                    Case 1
                        FileGet(fp2, bb, firstIDX.Pos)
                        pp = myUTF82UTF16(bb)
                    Case 2
                        FileGet(fp2, bb, firstIDX.Pos)
                        pp = byteToString(bb)
                End Select
            Finally
                FileClose(fp)
                FileClose(fp2)
            End Try

            Return System.Text.Encoding.Unicode.GetString(pp)


        End Get
    End Property

    ''' <summary>
    ''' Reads panjang bytes of outpage.txt from 1-based position start and decodes them with
    ''' tulisan. File number 10 is closed first so a handle left open on it cannot make FileOpen
    ''' fail.
    ''' </summary>
    Public Function Displaybrs(ByVal start, ByVal panjang) As String
        Dim hasil() As Byte
        Dim t As String
        FileClose(10)
        FileOpen(10, pathnya & "\outpage.txt", OpenMode.Binary, OpenAccess.Read)
        ReDim hasil(panjang - 1)
        FileGet(10, hasil, start)
        t = tulisan(hasil)
        FileClose(10)
        Return t
    End Function

    ''' <summary>
    ''' Record t of perayat.idx gives a byte start (Pos) and byte length (pan) in outpage.txt; the
    ''' decoded text is typed at the selection in right-to-left paragraph format with the font from
    ''' My.Settings.
    ''' </summary>
    Public Sub ambilayat(ByVal t As Integer)
        Dim sendayat As Jeng
        Dim teks As String

        FileClose(9)
        FileOpen(9, pathnya & "\perayat.idx", OpenMode.Random, OpenAccess.Read, OpenShare.Default, Len(sendayat))
        FileGet(9, sendayat, t)
        FileClose(9)

        applicationObject.Selection.RtlPara() ' = RightToLeft
        applicationObject.Selection.Font.Name = My.Settings.ArabicFont ' "KFGQPC Uthmanic Script HAFS"
        applicationObject.Selection.Font.Bold = My.Settings.ArabicFontBold
        applicationObject.Selection.Font.Size = My.Settings.ArabicFontSize
        ' The marker character is removed and a trailing space keeps consecutive insertions apart.
        teks = Displaybrs(sendayat.Pos, sendayat.pan).Replace("ޠ", "") & " "
        ' Every record except the first has the cBismillah text stripped when present.
        If t > 1 AndAlso teks.IndexOf(cBismillah.Trim) >= 0 Then
            teks = teks.Replace(cBismillah, "").Trim()
        End If
        applicationObject.Selection.TypeText(teks)

    End Sub

    Private cSurah As String = "سُورَةُ "
    Private cBismillah As String = "بِسۡمِ ٱللَّهِ ٱلرَّحۡمَٰنِ ٱلرَّحِيمِ"

    ''' <summary>
    ''' Passes record t's start, its length less six bytes, and t to DisplayPage. File number 9
    ''' stays open meanwhile, so FreeFile in DisplayPage returns a different number.
    ''' </summary>
    Public Sub ambilpage(ByVal t As Integer)
        Dim sendayat As Jeng

        FileClose(9)
        FileOpen(9, pathnya & "\page.idx", OpenMode.Random, OpenAccess.Read, OpenShare.Default, Len(sendayat))
        FileGet(9, sendayat, t)
        Call DisplayPage(sendayat.Pos, sendayat.pan - 6, t)
        FileClose(9)
    End Sub

    Public Function ambilayatpage(ByVal t As Integer) As Jengjeng
        FileOpen(9, pathnya & "\pageayat.idx", OpenMode.Random, OpenAccess.Read, OpenShare.Default, Len(kulo))
        FileGet(9, kulo, t)
        FileClose(9)

        Return kulo

    End Function

    ''' <summary>
    ''' Reads the bytes as big-endian 16-bit values, XORs each with &amp;HAAA and appends the
    ''' resulting character; bytes 12 34 give 1234 Xor 0AAA = 189E in hex. Arrays of two bytes or
    ''' fewer give an empty string.
    ''' </summary>
    Public Function tulisan(ByVal hasil() As Byte) As String
        Dim i As Integer
        Dim _val As Integer
        Dim _jml As Integer
        Dim tulis As String

        tulis = ""

        If UBound(hasil) > 1 Then

            For i = 0 To UBound(hasil) Step 2

                _val = hasil(i) * 256
                _jml = hasil(i + 1)
                _jml = _val + _jml

                _jml = _jml Xor &HAAA

                tulis = tulis & ChrW(_jml)
            Next
        End If

        tulisan = tulis
    End Function
    ''' <summary>
    ''' Reads and decodes a page like Displaybrs, then types it into a new one-cell table. For q of
    ''' 1 or 2 the text goes in centered with each marker as a line break; otherwise it is split at
    ''' carriage returns, form feeds and markers and each piece is laid out separately.
    ''' </summary>
    Public Sub DisplayPage(ByVal start, ByVal panjang, ByVal q)
        Dim hasil() As Byte
        Dim myFile As Integer
        Dim t As String
        Dim teks() As String
        Dim i As Integer
        Dim tbe As Word.Table

        myFile = FreeFile()
        FileOpen(myFile, pathnya & "\outpage.txt", OpenMode.Binary, OpenAccess.Read)
        ReDim hasil(panjang - 1)
        FileGet(myFile, hasil, start)
        FileClose(myFile)

        t = tulisan(hasil)

        applicationObject.Selection.Font.Name = My.Settings.ArabicFont
        applicationObject.Selection.Font.Bold = My.Settings.ArabicFontBold
        applicationObject.Selection.Font.Size = My.Settings.ArabicFontSize
        applicationObject.Selection.TypeParagraph()
        tbe = applicationObject.ActiveDocument.Tables.Add(applicationObject.Selection.Range, 1, 1, Word.WdDefaultTableBehavior.wdWord9TableBehavior, Word.WdAutoFitBehavior.wdAutoFitFixed)
        tbe.PreferredWidthType = Word.WdPreferredWidthType.wdPreferredWidthPoints
        tbe.Select()
        Dim ss As Integer = applicationObject.Selection.Font.Size
        applicationObject.Selection.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
        ' Width follows the font size, e.g. size 18 gives 432 points; above 20 no width is set
        ' here.
        If ss <= 20 Then tbe.PreferredWidth = ss * 24
        applicationObject.Selection.Font.Name = "KFGQPC Uthmanic Script HAFS"
        If q = 1 Or q = 2 Then
            applicationObject.Selection.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            ' A vertical tab is a manual line break in Word, so each marker becomes a new line
            ' without starting a paragraph.
            applicationObject.Selection.TypeText(Replace(t, "ޠ", vbVerticalTab) & vbVerticalTab)
        Else
            t = Replace(t, vbCr, vbVerticalTab)
            t = Replace(t, vbFormFeed, vbVerticalTab)
            t = Replace(t, "ޠ", vbVerticalTab)
            ' After the replacements the vertical tab is the only separator, so one split yields
            ' every piece.
            teks = t.Split(vbVerticalTab)
            For i = 0 To UBound(teks)
                ' Pieces of one character or less, such as the empty ones between adjacent
                ' separators, are skipped.
                If Len(teks(i)) > 1 Then
                    ' Pieces containing cSurah or cBismillah, and every piece when start is 1 or
                    ' 677, are centered and end their own paragraph.
                    If InStr(teks(i), cSurah) > 0 Or start = 1 Or start = 677 Or InStr(teks(i), cBismillah) > 0 Then
                        applicationObject.Selection.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
                        applicationObject.Selection.TypeText(teks(i))
                        applicationObject.Selection.TypeParagraph()
                    Else
                        ' Other pieces are justified and joined by line breaks, so consecutive
                        ' ones share a paragraph.
                        applicationObject.Selection.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphJustify
                        applicationObject.Selection.TypeText(teks(i))
                        applicationObject.Selection.TypeText(vbVerticalTab)
                        If i < UBound(teks) Then ' jika ada surah baru atau bismillah baru, pindah baru
                            ' A paragraph break goes before a piece with cSurah, or before one
                            ' with cBismillah unless the current piece is the first.
                            If InStr(teks(i + 1), cSurah) > 0 Or (InStr(teks(i + 1), cBismillah) > 0 And i > 0) Then
                                applicationObject.Selection.TypeParagraph()
                            End If
                        End If
                    End If
                End If
            Next i
        End If
        ' Moving down one line leaves the table, so the next paragraph starts below it.
        applicationObject.Selection.MoveDown(Word.WdUnits.wdLine, 1)
        applicationObject.Selection.TypeParagraph()
        FileClose(myFile)
    End Sub
    ''' <summary>
    ''' Same record lookup and cleanup as ambilayat, but the text is returned instead of typed into
    ''' Word.
    ''' </summary>
    Public Function fambilayat(ByVal t As Integer) As String
        Dim sendayat As Jeng
        Dim teks As String

        FileClose(9)
        FileOpen(9, pathnya & "\perayat.idx", OpenMode.Random, OpenAccess.Read, OpenShare.Default, Len(sendayat))
        FileGet(9, sendayat, t)
        FileClose(9)

        teks = Displaybrs(sendayat.Pos, sendayat.pan).Replace("ޠ", "") & " "
        If t > 1 AndAlso teks.IndexOf(cBismillah.Trim()) >= 0 Then
            teks = teks.Replace(cBismillah, "").Trim()
        End If

        Return teks

    End Function

End Class
