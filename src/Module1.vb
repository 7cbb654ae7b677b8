''' <summary>
''' The add-in's shared state, the keyboard shortcuts, and the helpers that Connect and the forms call.
''' </summary>
Module Module1
    Public applicationObject As Microsoft.Office.Interop.Word.Application
    Public newMenu, kanan As Microsoft.Office.Core.CommandBarPopup

    Public Structure surah
        Dim nama_dun As String
        Dim nama_arabic As String
        Dim jumlah_ayat As Integer
        Dim pos_ayat As Integer
    End Structure
    Public surat() As surah

    Public listTerjemah() As String
    Public jmlter As Integer
    Public ltTer() As Boolean

    Public frmcho As frmChoose
    Public frmBro As frmBrowse
    Public frmSea As frmSearch
    Public pil, ayatfrom, ayatto, surahnumber, pagenya, jumlah_terjemah As Integer
    Public winact, showc, dariTemen, unloade, lagiisi, lagiKey As Boolean
    Public spy, cuterjemah, curTerjamah, txs As String

    Public filenya As New defTerjemah

    ''' <summary>One record of perayat.idx and page.idx: the byte position and length of a verse or a page in outpage.txt.</summary>
    Public Structure Jeng
        Dim Pos As Integer
        Dim pan As Integer
    End Structure

    Public arabgundul(), translation() As String

    ''' <summary>The folder of the add-in DLL, which holds its data files.</summary>
    Public Function App_Path() As String
        Return IO.Path.GetDirectoryName(GetType(Module1).Assembly.Location)
    End Function

    ''' <summary>Sizes the arrays that prepare and the forms fill.</summary>
    Public Sub load()
        Dim n As Integer = IO.Directory.GetFiles(App_Path() & "\Translation", "*.txt").Length
        ReDim surat(114)
        ReDim listTerjemah(n - 1)
        ReDim ltTer(n - 1)
        ReDim arabgundul(6236)
        ReDim translation(6236)
    End Sub

    Public Sub prepare()
        Dim c As New Connect
        c.prepare()
    End Sub

    ''' <summary>Lets pending clicks run, such as STOP on frmChoose while verses are typed.</summary>
    Public Sub pancing()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>Removes the Al-Quran menus that an earlier run left behind.</summary>
    Public Sub DeleteMenu()
        For Each t As String In New String() {"utama", "kananutama"}
            Dim ctl As Microsoft.Office.Core.CommandBarControl = applicationObject.CommandBars.FindControl(, , t)
            While ctl IsNot Nothing
                ctl.Delete()
                ctl = applicationObject.CommandBars.FindControl(, , t)
            End While
        Next
    End Sub

    Private Delegate Function KeyboardHookProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function SetWindowsHookEx Lib "user32" (ByVal idHook As Integer, ByVal lpfn As KeyboardHookProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As IntPtr
    Private Declare Function CallNextHookEx Lib "user32" (ByVal hhk As IntPtr, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function UnhookWindowsHookEx Lib "user32" (ByVal hhk As IntPtr) As Boolean
    Private Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Short
    Private Const WH_KEYBOARD As Integer = 2
    Private Const HC_ACTION As Integer = 0
    Private hookProc As KeyboardHookProc
    Private hookHandle As IntPtr

    Public Sub HookKeyboard()
        ' The delegate is kept in hookProc so that it lives as long as the hook.
        hookProc = AddressOf KeyboardProc
        hookHandle = SetWindowsHookEx(WH_KEYBOARD, hookProc, IntPtr.Zero, AppDomain.GetCurrentThreadId())
    End Sub

    Public Sub UnhookKeyboard()
        If hookHandle <> IntPtr.Zero Then UnhookWindowsHookEx(hookHandle)
        hookHandle = IntPtr.Zero
    End Sub

    ''' <summary>Q with Ctrl+Alt, Ctrl or Alt opens frmChoose, frmBrowse or frmSearch, as the menu shows.</summary>
    Private Function KeyboardProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        ' Bit 31 of lParam is set when the key is released.
        If nCode = HC_ACTION And wParam.ToInt32() = Keys.Q And (lParam.ToInt64() And &H80000000L) = 0 Then
            Dim ctrl As Boolean = GetKeyState(Keys.ControlKey) < 0
            Dim alt As Boolean = GetKeyState(Keys.Menu) < 0
            If ctrl And alt Then
                frmcho = New frmChoose
                pil = 1
                frmcho.Show()
                Return New IntPtr(1)
            ElseIf ctrl Then
                frmBro = New frmBrowse
                pil = 2
                frmBro.Show()
                Return New IntPtr(1)
            ElseIf alt Then
                frmSea = New frmSearch
                pil = 3
                frmSea.Show()
                Return New IntPtr(1)
            End If
        End If
        Return CallNextHookEx(hookHandle, nCode, wParam, lParam)
    End Function

    ''' <summary>The surah that holds absolute verse pos.</summary>
    Public Function carisurah(ByVal pos As Integer) As Integer
        Dim s As Integer
        For s = 1 To 113
            If pos <= surat(s).pos_ayat + surat(s).jumlah_ayat Then Exit For
        Next
        Return s
    End Function

    ''' <summary>Types verse ayat of surah sur in Arabic at the selection.</summary>
    Public Sub GetAyatM(ByVal sur As Integer, ByVal ayat As Integer)
        filenya.ambilayat(surat(sur).pos_ayat + ayat)
        applicationObject.Selection.TypeParagraph()
    End Sub

    ''' <summary>Types verses ayat to ayatto of surah sur from the translation that curTerjamah names.</summary>
    Public Sub GetTerjemahM(ByVal sur As Integer, ByVal ayat As Integer, ByVal ayatto As Integer)
        Dim i As Integer
        filenya.FileName = curTerjamah
        If Mid(curTerjamah, InStrRev(curTerjamah, "\") + 1, 3) = "R2L" Then
            applicationObject.Selection.RtlPara()
            applicationObject.Selection.RtlRun()
        Else
            applicationObject.Selection.LtrPara()
            applicationObject.Selection.LtrRun()
        End If
        applicationObject.Selection.Font.Name = My.Settings.TranslationFont
        applicationObject.Selection.Font.Bold = My.Settings.TranlationFontBold
        applicationObject.Selection.Font.Size = My.Settings.TranslationSize
        For i = ayat To ayatto
            applicationObject.Selection.TypeText(i & ". " & filenya(surat(sur).pos_ayat + i))
            applicationObject.Selection.TypeParagraph()
        Next
    End Sub
End Module
