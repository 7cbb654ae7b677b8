Imports System.IO
Imports Microsoft.Office.Core
Imports Extensibility
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.Form
Imports System.Drawing.Color
Imports Microsoft.Office.Interop.Word
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports System.Drawing.Text


''' <summary>
''' The object implementing the IDTExtensibility2 interface.
''' </summary>
<Guid("4EBABBC8-8004-4dd5-8E43-AB2BF9415529"), _
 ProgId("QuranInMsWordVer2.Connect")> _
Public Class Connect

    Implements Extensibility.IDTExtensibility2

    ''' <summary>
    ''' An instance of the COM Add-in.
    ''' </summary>
    Private addInInstance As COMAddIn
    Private WithEvents MyButton As CommandBarButton
    Private WithEvents ctrl2 As CommandBarButton
    Private WithEvents ctrl3 As CommandBarButton
    Private WithEvents ctrl4 As CommandBarButton
    Private WithEvents ctrl5 As CommandBarButton
    Private WithEvents ctrl5a As CommandBarButton
    Private WithEvents ctrl12 As CommandBarButton
    Private WithEvents ctrl13 As CommandBarButton
    Private WithEvents ctrl14 As CommandBarButton
    Private WithEvents ctrl15 As CommandBarButton
    Private myMenuBar As CommandBar


    ''' <summary>
    ''' Implements the constructor for the Add-in object.
    ''' Place your initialization code within this method.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Implements the OnBeginShutdown method of the
    ''' IDTExtensibility2 interface.
    ''' Receives notification that the application is being unloaded.
    ''' </summary>
    ''' <param term='custom'>
    ''' Array of parameters that are host application specific.
    ''' </param>
    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
        Module1.UnhookKeyboard()

    End Sub

    ''' <summary>
    ''' Implements the OnAddInsUpdate method of the IDTExtensibility2
    ''' interface. Receives notification that the collection of Add-ins has 
    ''' changed.
    ''' </summary>
    ''' <param term='custom'>
    ''' Array of parameters that are host application specific.
    ''' </param>
    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate

    End Sub

    ''' <summary>
    ''' Implements the OnStartupComplete method of the
    ''' IDTExtensibility2 interface.
    ''' Receives notification that the host application 
    ''' has completed loading.
    ''' </summary>
    ''' <param term='custom'>
    ''' Array of parameters that are host application specific.
    ''' </param>
    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
        ' DeleteMenu runs before anything is added, so whatever it removes cannot include the
        ' menus built below.
        Module1.DeleteMenu()
        myMenuBar = Module1.applicationObject.CommandBars.ActiveMenuBar
        ' The final True adds the popup as a temporary control, which Office discards when the
        ' host closes, so the menu is rebuilt on every startup.
        Module1.newMenu = DirectCast(myMenuBar.Controls.Add(MsoControlType.msoControlPopup, _
                      Missing.Value, Missing.Value, Missing.Value, True), CommandBarPopup)
        Module1.newMenu.Tag = "utama"
        Module1.newMenu.Caption = "Al-Quran"


        ' "Text" is the built-in right-click menu for document text; the same commands are
        ' added there under the popup Module1.kanan.
        Module1.kanan = DirectCast(Module1.applicationObject.CommandBars.Item("Text").Controls.Add(MsoControlType.msoControlPopup, _
            Missing.Value, Missing.Value, Missing.Value, True), CommandBarPopup)

        Module1.kanan.Caption = "Al-Quran"
        Module1.kanan.Tag = "kananutama"

        Module1.newMenu.Visible = True
        ctrl2 = DirectCast(Module1.newMenu.Controls.Add(MsoControlType.msoControlButton, _
           Missing.Value, Missing.Value, Missing.Value, True), CommandBarButton)
        ctrl2.Caption = "Get Arabic or Translation of Al-Quran"
        ctrl2.Visible = True
        ' ShortcutText only displays the keys beside the caption and binds nothing.
        ctrl2.ShortcutText = "Ctrl+Alt+Q"
        ctrl2.OnAction = "!<MyCOMAddin.Connect>"

        ctrl3 = DirectCast(Module1.newMenu.Controls.Add(MsoControlType.msoControlButton, _
           Missing.Value, Missing.Value, Missing.Value, True), CommandBarButton)
        ctrl3.Caption = "Browse Al-Quran"
        ctrl3.Visible = True
        ctrl3.ShortcutText = "Ctrl+Q"
        ctrl3.OnAction = "!<MyCOMAddin.Connect>"

        ctrl4 = DirectCast(Module1.newMenu.Controls.Add(MsoControlType.msoControlButton, _
           Missing.Value, Missing.Value, Missing.Value, True), CommandBarButton)
        ctrl4.Caption = "Search Al-Quran"
        ctrl4.Visible = True
        ctrl4.ShortcutText = "Alt+Q"
        ctrl4.OnAction = "!<MyCOMAddin.Connect>"

        ctrl5a = DirectCast(Module1.newMenu.Controls.Add(MsoControlType.msoControlButton, _
               Missing.Value, Missing.Value, Missing.Value, True), CommandBarButton)
        ' BeginGroup draws a separator above this button, setting Setting and About apart from
        ' the Quran commands.
        ctrl5a.BeginGroup = True
        ctrl5a.Caption = "Setting"
        ctrl5a.Visible = True
        ctrl5a.OnAction = "!<MyCOMAddin.Connect>"

        ctrl5 = DirectCast(Module1.newMenu.Controls.Add(MsoControlType.msoControlButton, _
           Missing.Value, Missing.Value, Missing.Value, True), CommandBarButton)
        ctrl5.BeginGroup = True
        ctrl5.Caption = "About"
        ctrl5.Visible = True
        ctrl5.OnAction = "!<MyCOMAddin.Connect>"

        ctrl12 = DirectCast(Module1.kanan.Controls.Add(MsoControlType.msoControlButton, _
                         Missing.Value, Missing.Value, Missing.Value, True), CommandBarButton)
        ctrl12.Caption = "Get Arabic or Translation of Al-Quran"
        ctrl12.Visible = True
        ctrl12.OnAction = "!<MyCOMAddin.Connect>"

        ctrl13 = DirectCast(Module1.kanan.Controls.Add(MsoControlType.msoControlButton, _
           Missing.Value, Missing.Value, Missing.Value, True), CommandBarButton)
        ctrl13.Caption = "Browse Al-Quran"
        ctrl13.Visible = True
        ctrl13.OnAction = "!<MyCOMAddin.Connect>"

        ctrl14 = DirectCast(Module1.kanan.Controls.Add(MsoControlType.msoControlButton, _
           Missing.Value, Missing.Value, Missing.Value, True), CommandBarButton)
        ctrl14.Caption = "Search Al-Quran"
        ctrl14.Visible = True
        ctrl14.OnAction = "!<MyCOMAddin.Connect>"

        ctrl15 = DirectCast(Module1.kanan.Controls.Add(MsoControlType.msoControlButton, _
           Missing.Value, Missing.Value, Missing.Value, True), CommandBarButton)
        ctrl15.BeginGroup = True
        ctrl15.Caption = "About"
        ctrl15.Visible = True
        ctrl15.OnAction = "!<MyCOMAddin.Connect>"

        ' Office raises Click on every WithEvents button that shares a Tag, so each button
        ' gets its own Tag to keep one click from running several handlers.
        ctrl2.Tag = "2"
        ctrl3.Tag = "3"
        ctrl4.Tag = "4"
        ctrl5.Tag = "5"
        ctrl5a.Tag = "6"

        ' The right-click copies take the menu-bar Tag plus a trailing 1, for example "2"
        ' becomes "21", so they never collide with the menu-bar buttons.
        ctrl12.Tag = "21"
        ctrl13.Tag = "31"
        ctrl14.Tag = "41"
        ctrl15.Tag = "51"

        ' The hook installed here is released by UnhookKeyboard in OnBeginShutdown.
        Module1.HookKeyboard()
        Call Module1.load()
        Me.prepare()
    End Sub

    ''' <summary>
    ''' Fills Module1.surat from surah.txt and Module1.listTerjemah from the Translation folder,
    ''' both beside the add-in.
    ''' </summary>
    Public Sub prepare()
        Dim a As Integer
        Dim fileName As String
        Dim d As Integer
        Dim reader As StreamReader = File.OpenText(Module1.App_Path() & "\surah.txt")
        While Not reader.EndOfStream
            ' Each line needs at least four comma-separated fields: name, Arabic name, verse
            ' count and position. Fewer fields throw IndexOutOfRangeException, and a
            ' non-numeric count or position makes Integer.Parse throw.
            Dim line As String = reader.ReadLine()
            Dim fields() As String
            fields = line.Split(","c)
            ' The counter rises before the store, so entries start at index 1 and the third
            ' line fills surat(3); surat must hold one slot more than the line count.
            d = d + 1
            Module1.surat(d).nama_dun = fields(0)
            Module1.surat(d).nama_arabic = fields(1)
            Module1.surat(d).jumlah_ayat = Integer.Parse(fields(2))
            Module1.surat(d).pos_ayat = Integer.Parse(fields(3))
        End While
        reader.Close()
        ' Dir with a pattern starts the search, Dir() with no argument returns the next match,
        ' and an empty string ends the list.
        fileName = Dir(Module1.App_Path() & "\Translation\*.txt", FileAttribute.Normal)
        While fileName <> ""
            ' Translation file names are stored from index 0, without their folder.
            Module1.listTerjemah(a) = fileName
            fileName = Dir()
            a = a + 1
        End While
        ' jmlter holds the highest filled index of listTerjemah, so three files give 2 and no
        ' files give -1.
        Module1.jmlter = a - 1
    End Sub

    ''' <summary>
    ''' Implements the OnDisconnection method of the IDTExtensibility2
    ''' interface. Receives notification that the Add-in is being unloaded.
    ''' </summary>
    ''' <param term='RemoveMode'>
    ''' Describes how the Add-in is being unloaded.
    ''' </param>
    ''' <param term='custom'>
    ''' Array of parameters that are host application specific.
    ''' </param>
    Public Sub OnDisconnection(ByVal RemoveMode As _
              Extensibility.ext_DisconnectMode, ByRef custom As _
              System.Array) Implements _
    Extensibility.IDTExtensibility2.OnDisconnection
        ' Forces a collection and waits for finalizers so the runtime callable wrappers held
        ' for Office objects release their COM references while the add-in unloads.
        GC.Collect()
        GC.WaitForPendingFinalizers()

    End Sub

    ''' <summary>
    ''' Implements the OnConnection method of the IDTExtensibility2 
    ''' interface. Receives notification that the Add-in is being loaded.
    ''' </summary>
    ''' <param term='application'>
    ''' Root object of the host application.
    ''' </param>
    ''' <param term='connectMode'>
    ''' Describes how the Add-in is being loaded.
    ''' </param>
    ''' <param term='addInInst'>
    ''' Object representing this Add-in.
    ''' </param>
    ''' <param term='custom'>
    ''' Array of parameters that are host application specific.
    ''' </param>
    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, _
      ByVal addInInst As Object, ByRef custom As System.Array) _
     Implements Extensibility.IDTExtensibility2.OnConnection
        On Error GoTo Out
        Module1.applicationObject = CType(application, Microsoft.Office.Interop.Word.Application)
        addInInstance = CType(addInInst, COMAddIn)
        ' Exposes this Connect instance to COM callers through the add-in's Object property.
        addInInstance.Object = Me
        Exit Sub
Out:
    End Sub

    Private Sub ctrl2_Click(ByVal Ctrl As _
                        CommandBarButton, ByRef CancelDefault As _
                        Boolean) Handles ctrl2.Click
        ' Each click creates a new form and replaces the reference in Module1.frmcho; the
        ' earlier form stays open.
        Module1.frmcho = New frmChoose
        ' pil records which command opened a form: 1 for choose, 2 for browse, 3 for search.
        Module1.pil = 1
        Module1.frmcho.Show()

    End Sub
    Private Sub ctrl12_Click(ByVal Ctrl As _
                        CommandBarButton, ByRef CancelDefault As _
                        Boolean) Handles ctrl12.Click
        Module1.frmcho = New frmChoose
        Module1.pil = 1
        Module1.frmcho.Show()

    End Sub
    Private Sub ctrl3_Click(ByVal Ctrl As _
                       CommandBarButton, ByRef CancelDefault As _
                       Boolean) Handles ctrl3.Click


        Module1.frmBro = New frmBrowse
        Module1.pil = 2
        Module1.frmBro.Show()

    End Sub
    Private Sub ctrl4_Click(ByVal Ctrl As _
                      CommandBarButton, ByRef CancelDefault As _
                      Boolean) Handles ctrl4.Click
        Module1.frmSea = New frmSearch
        Module1.pil = 3
        Module1.frmSea.Show()

    End Sub
    Private Sub ctrl5_Click(ByVal Ctrl As _
                      CommandBarButton, ByRef CancelDefault As _
                      Boolean) Handles ctrl5.Click
        Dim aboutForm As New About
        aboutForm.Show()

    End Sub
    Private Sub ctrl13_Click(ByVal Ctrl As _
                     CommandBarButton, ByRef CancelDefault As _
                     Boolean) Handles ctrl13.Click
        Module1.frmBro = New frmBrowse
        Module1.pil = 2
        Module1.frmBro.Show()

    End Sub
    Private Sub ctrl14_Click(ByVal Ctrl As _
                     CommandBarButton, ByRef CancelDefault As _
                      Boolean) Handles ctrl14.Click

        Module1.frmSea = New frmSearch
        Module1.pil = 3
        Module1.frmSea.Show()
    End Sub
    Private Sub ctrl15_Click(ByVal Ctrl As _
                      CommandBarButton, ByRef CancelDefault As _
                      Boolean) Handles ctrl15.Click

        Dim aboutForm As New About
        ' Opened modal here, while the menu-bar About opens modeless.
        aboutForm.ShowDialog()

    End Sub
    Private Sub ctrl5a_Click(ByVal Ctrl As _
                       CommandBarButton, ByRef CancelDefault As _
                       Boolean) Handles ctrl5a.Click
        Dim settingForm As New frmSetting
        settingForm.ShowDialog()

    End Sub

End Class
