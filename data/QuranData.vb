''' <summary>
''' Writes the data files that the add-in reads beside its DLL, in the formats that Connect,
''' defTerjemah and frmSearch read, from the npm packages quran-json (text, names, translations)
''' and quran-meta (page starts).
''' Arguments: the node_modules folder, then the output folder.
''' </summary>
Module QuranData
    ' The strings that defTerjemah looks for: a surah heading and the bismillah line.
    Const cSurah As String = "سُورَةُ "
    Const cBismillah As String = "بِسۡمِ ٱللَّهِ ٱلرَّحۡمَٰنِ ٱلرَّحِيمِ"
    Const EndOfLine As Char = ChrW(&H7A0)

    Sub Main(ByVal args() As String)
        Dim dist As String = Path.Combine(args(0), "quran-json", "dist")
        Dim output As String = args(1)
        Directory.CreateDirectory(Path.Combine(output, "Translation"))
        Dim quran As JArray = JArray.Parse(File.ReadAllText(Path.Combine(dist, "quran_en.json")))

        ' Absolute verse a (1 to 6236) is verse ayat(a) of surah surah(a).
        Dim surah(6236), ayat(6236) As Integer
        Dim text(6236) As String
        Dim names As New List(Of String)
        Dim a As Integer = 0
        For Each s As JObject In quran
            names.Add(s("transliteration").ToString() & "," & s("name").ToString() & "," & s("total_verses").ToString() & "," & a)
            For Each v As JObject In s("verses")
                a += 1
                surah(a) = CInt(s("id"))
                ayat(a) = CInt(v("id"))
                text(a) = v("text").ToString()
            Next
        Next
        File.WriteAllText(Path.Combine(output, "surah.txt"), String.Join(vbCrLf, names))
        WriteLines(Path.Combine(output, "asli.txt"), text)
        For Each t As String() In {({"en", "English"}), ({"id", "Indonesian"}), ({"ur", "R2L Urdu"})}
            Dim lines(6236) As String
            a = 0
            For Each s As JObject In JArray.Parse(File.ReadAllText(Path.Combine(dist, "quran_" & t(0) & ".json")))
                For Each v As JObject In s("verses")
                    a += 1
                    lines(a) = v("translation").ToString()
                Next
            Next
            WriteLines(Path.Combine(output, "Translation", t(1) & ".txt"), lines)
        Next

        ' PageList(p) is the first absolute verse of page p; PageList(605) is one past the last verse.
        Dim hafs As String = File.ReadAllText(Path.Combine(args(0), "quran-meta", "dist", "hafs.js"))
        Dim list As String = Regex.Match(hafs, "PageList\S* = \[([\d,\s]*)\]").Groups(1).Value
        Dim pageList As Integer() = Array.ConvertAll(list.Split(","c), Function(n) Integer.Parse(n.Trim()))

        Dim outpage As New MemoryStream
        Dim pages As New BinaryWriter(New MemoryStream)
        Dim perayat As New BinaryWriter(New MemoryStream)
        Dim pageayat As New BinaryWriter(New MemoryStream)
        For p As Integer = 1 To 604
            Dim first As Integer = pageList(p), last As Integer = pageList(p + 1) - 1
            Dim pageStart As Long = outpage.Length
            For a = first To last
                If ayat(a) = 1 Then WriteEncoded(outpage, cSurah & names(surah(a) - 1).Split(","c)(1) & EndOfLine)
                Dim verseStart As Long = outpage.Length
                If ayat(a) = 1 And surah(a) <> 1 And surah(a) <> 9 Then WriteEncoded(outpage, cBismillah & EndOfLine)
                WriteEncoded(outpage, text(a) & " " & ArabicDigits(ayat(a)) & EndOfLine)
                perayat.Write(CInt(verseStart + 1))
                perayat.Write(CInt(outpage.Length - verseStart))
            Next
            WriteEncoded(outpage, vbCrLf & vbFormFeed)
            pages.Write(CInt(pageStart + 1))
            pages.Write(CInt(outpage.Length - pageStart))
            pageayat.Write(CShort(first))
            pageayat.Write(CShort(last))
            pageayat.Write(surah(first))
            pageayat.Write(CShort(ayat(first)))
            pageayat.Write(CShort(ayat(last)))
        Next
        File.WriteAllBytes(Path.Combine(output, "outpage.txt"), outpage.ToArray())
        File.WriteAllBytes(Path.Combine(output, "page.idx"), CType(pages.BaseStream, MemoryStream).ToArray())
        File.WriteAllBytes(Path.Combine(output, "perayat.idx"), CType(perayat.BaseStream, MemoryStream).ToArray())
        ' Written last: the build takes its presence to mean that all files are there.
        File.WriteAllBytes(Path.Combine(output, "pageayat.idx"), CType(pageayat.BaseStream, MemoryStream).ToArray())
    End Sub

    ''' <summary>Lines 1 to 6236 in UTF-8 with a BOM, each ended by CRLF.</summary>
    Sub WriteLines(ByVal file As String, ByVal lines() As String)
        Using w As New StreamWriter(file, False, New UTF8Encoding(True))
            For i As Integer = 1 To 6236
                w.Write(lines(i) & vbCrLf)
            Next
        End Using
    End Sub

    ''' <summary>outpage.txt's encoding: each UTF-16 code unit big-endian, XORed with &amp;H0AAA.</summary>
    Sub WriteEncoded(ByVal stream As Stream, ByVal s As String)
        For Each c As Char In s
            Dim u As Integer = AscW(c) Xor &HAAA
            stream.WriteByte(CByte(u >> 8))
            stream.WriteByte(CByte(u And &HFF))
        Next
    End Sub

    Function ArabicDigits(ByVal n As Integer) As String
        Dim s As String = ""
        For Each d As Char In n.ToString()
            s &= ChrW(&H660 + AscW(d) - AscW("0"c))
        Next
        Return s
    End Function
End Module
