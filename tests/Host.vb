''' <summary>
''' Starts the add-in once in the Word stand-in, as the example does, on one UI thread that runs
''' its window; the tests run their steps on that thread through Ui.
''' </summary>
Public Module Host
    Public word As Word.Application
    Public connect As Connect
    Public custom As Array = New Object() {}
    Private WithEvents watch As New System.Windows.Forms.Timer With {.Interval = 50}
    Private expected As String
    Private act As Action(Of Form)
    Private failure As Exception

    Sub New()
        ' The UI thread keeps to locals: Host's fields are not usable until this constructor ends.
        Dim app As Word.Application = Nothing, addIn As Connect = Nothing, args As Array = custom
        Dim started As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                Global.QuranInMsWordVer2.My.MySettings.Default.Reset()
                                app = New Word.Application
                                addIn = New Connect
                                addIn.OnConnection(app, ext_ConnectMode.ext_cm_Startup, New Microsoft.Office.Core.COMAddIn, args)
                                addIn.OnStartupComplete(args)
                                app.Show()
                                started.Set()
                                System.Windows.Forms.Application.Run(app)
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        If Not started.WaitOne(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("the Word stand-in did not start")
        word = app
        connect = addIn
    End Sub

    ''' <summary>
    ''' Runs body on the UI thread with an empty document, and closes the forms it leaves open. A
    ''' modal form that no Modal call expects fails the test and is closed, so that none hangs the run.
    ''' </summary>
    Public Sub Ui(ByVal body As Action)
        word.Invoke(Sub()
                        Document.Clear()
                        failure = Nothing
                        watch.Start()
                        Try
                            body()
                        Finally
                            watch.Stop()
                            For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
                                If f IsNot word Then f.Close()
                            Next
                        End Try
                        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
                    End Sub)
    End Sub

    Private Sub watch_Tick() Handles watch.Tick
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal AndAlso o.Visible).ToList()
            watch.Stop()
            If f.GetType().Name = expected Then
                expected = Nothing
                Try
                    act(f)
                Catch ex As Exception
                    failure = ex
                End Try
            ElseIf failure Is Nothing Then
                failure = New Exception("unexpected " & f.GetType().Name & ": " & If(f.GetType().Name = "MessageBoxForm", MessageText(f), f.Text))
            End If
            If f.Visible Then f.Close()
            watch.Start()
        Next
    End Sub

    ''' <summary>Calls start, which opens a modal form of class name; act runs on that form from inside its modal loop.</summary>
    Public Sub Modal(ByVal name As String, ByVal start As Action, ByVal act As Action(Of Form))
        expected = name
        Host.act = act
        start()
        Assert.True(expected Is Nothing, name & " was not shown")
    End Sub

    ''' <summary>The text of a message box, which Mono draws rather than puts in a control.</summary>
    Public Function MessageText(ByVal box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
    End Function

    Public ReadOnly Property Document As RichTextBox
        Get
            Return word.Controls.OfType(Of RichTextBox)().First()
        End Get
    End Property

    ''' <summary>The items of a popup on the menu bar, or on the document's right-click menu.</summary>
    Public Function MenuItems(ByVal rightClick As Boolean) As ToolStripItemCollection
        Dim bar As ToolStrip = If(rightClick, CType(Document.ContextMenuStrip, ToolStrip), word.MainMenuStrip)
        Return CType(bar.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Al-Quran"), ToolStripMenuItem).DropDownItems
    End Function

    Public Sub ClickMenu(ByVal caption As String, Optional ByVal rightClick As Boolean = False)
        MenuItems(rightClick).Cast(Of ToolStripItem)().Single(Function(i) i.Text = caption).PerformClick()
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        Return System.Windows.Forms.Application.OpenForms.OfType(Of T)().SingleOrDefault()
    End Function

    ''' <summary>Opens frmChoose from the menu on a verse range, with these translations ticked.</summary>
    Public Function Choose(ByVal surah As Integer, ByVal from As Integer, ByVal [to] As Integer, ByVal translations() As String) As frmChoose
        ClickMenu("Get Arabic or Translation of Al-Quran")
        Dim f As frmChoose = OpenForm(Of frmChoose)()
        f.cbSurat.SelectedIndex = surah - 1
        f.cbFrom.SelectedIndex = from - 1
        f.cbTo.SelectedItem = [to]
        f.chTranslation.Checked = translations.Length > 0
        For i As Integer = 0 To f.lstSurat.Items.Count - 1
            f.lstSurat.SetItemChecked(i, translations.Contains(f.lstSurat.Items(i).ToString()))
        Next
        Return f
    End Function

    ''' <summary>Opens frmSearch from the menu once it has loaded the verses and the translations.</summary>
    Public Function OpenSearch() As frmSearch
        ClickMenu("Search Al-Quran")
        Dim f As frmSearch = OpenForm(Of frmSearch)()
        WaitFor(Function() f.cbTranslation.Items.Count > 0)
        Return f
    End Function

    ''' <summary>Line n of a data file beside the add-in, such as asli.txt, the text of absolute verse n.</summary>
    Public Function DataLine(ByVal file As String, ByVal n As Integer) As String
        Return IO.File.ReadAllLines(IO.Path.Combine(App_Path(), file))(n - 1)
    End Function

    ''' <summary>Lets the UI thread run its timers and messages until done is true.</summary>
    Public Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim limit As Date = Now.AddSeconds(seconds)
        While Not done()
            Assert.True(Now < limit, "timed out")
            System.Windows.Forms.Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>A key press or release as Windows hands it to the thread's keyboard hooks (the user32 stand-in).</summary>
    Public Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)

    Public Sub PressKeys(ByVal ParamArray keys() As Keys)
        For Each k As Keys In keys
            keybd_event(CByte(k), 0, 0, IntPtr.Zero)
        Next
        For Each k As Keys In keys.Reverse()
            keybd_event(CByte(k), 0, 2, IntPtr.Zero)
        Next
    End Sub
End Module
