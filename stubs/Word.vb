' Stand-in for Word: the Microsoft.Office.Interop.Word types that the add-in calls, on one plain
' Windows Forms window: a menu bar, and the document, a RichTextBox whose right-click menu is the
' "Text" command bar. It holds only what the add-in calls, and types into the document for real.

Namespace Microsoft.Office.Interop.Word
    Public Enum WdParagraphAlignment
        wdAlignParagraphCenter = 1
        wdAlignParagraphJustify = 3
    End Enum

    Public Enum WdDefaultTableBehavior
        wdWord9TableBehavior = 1
    End Enum

    Public Enum WdAutoFitBehavior
        wdAutoFitFixed = 0
    End Enum

    Public Enum WdPreferredWidthType
        wdPreferredWidthPoints = 3
    End Enum

    Public Enum WdUnits
        wdLine = 5
    End Enum

    ''' <summary>The Word window.</summary>
    Public Class Application
        Inherits Form

        Public ReadOnly Property CommandBars As Microsoft.Office.Core.CommandBars
        Public ReadOnly Property Selection As Selection
        Public ReadOnly Property ActiveDocument As New Document
        ''' <summary>Word stops redrawing while this is False; here the window is redrawn when it turns True again.</summary>
        Public Property ScreenUpdating As Boolean
            Get
                Return updating
            End Get
            Set(ByVal value As Boolean)
                updating = value
                If value Then Refresh()
            End Set
        End Property
        Private updating As Boolean = True

        Public Sub New()
            Dim menuBar As New MenuStrip
            ' Without wrapping: Mono's RichTextBox fails to align a first paragraph that wraps.
            Dim document As New RichTextBox With {.Dock = DockStyle.Fill, .WordWrap = False, .ContextMenuStrip = New ContextMenuStrip}
            Text = "Document1 - Word"
            Size = New Drawing.Size(800, 600)
            Controls.Add(document)
            Controls.Add(menuBar)
            MainMenuStrip = menuBar
            CommandBars = New Microsoft.Office.Core.CommandBars(menuBar, document.ContextMenuStrip)
            Selection = New Selection(document)
            System.Windows.Forms.Application.AddMessageFilter(New KeyboardFilter)
        End Sub
    End Class

    ''' <summary>
    ''' Hands every key press and release of this thread, in the Word window and in the add-in's
    ''' forms, to the keyboard hooks, as Windows does (user32's keybd_event; see user32.c).
    ''' </summary>
    Friend Class KeyboardFilter
        Implements IMessageFilter

        Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
        Private Const WM_KEYDOWN As Integer = &H100, WM_KEYUP As Integer = &H101, WM_SYSKEYDOWN As Integer = &H104, WM_SYSKEYUP As Integer = &H105
        Private Const KEYEVENTF_KEYUP As Integer = 2

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Select Case m.Msg
                Case WM_KEYDOWN, WM_SYSKEYDOWN
                    keybd_event(CByte(m.WParam.ToInt32() And &HFF), 0, 0, IntPtr.Zero)
                Case WM_KEYUP, WM_SYSKEYUP
                    keybd_event(CByte(m.WParam.ToInt32() And &HFF), 0, KEYEVENTF_KEYUP, IntPtr.Zero)
            End Select
            Return False
        End Function
    End Class

    ''' <summary>The caret in the document and the formatting that typing takes.</summary>
    Public Class Selection
        Private ReadOnly document As RichTextBox
        Private rightToLeft As Boolean

        Friend Sub New(ByVal document As RichTextBox)
            Me.document = document
        End Sub

        Public ReadOnly Property Font As New Font
        Public ReadOnly Property ParagraphFormat As New ParagraphFormat
        Public ReadOnly Property Range As New Range

        ''' <summary>Inserts text at the caret in the current font, direction and alignment; a vertical tab is a manual line break.</summary>
        Public Sub TypeText(ByVal Text As String)
            Dim start As Integer = document.SelectionStart
            document.SelectedText = Text.Replace(vbVerticalTab, vbLf)
            Dim [end] As Integer = document.SelectionStart
            document.Select(start, [end] - start)
            document.SelectionFont = New Drawing.Font(Font.Name, Font.Size, If(Font.Bold, Drawing.FontStyle.Bold, Drawing.FontStyle.Regular))
            If ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter Then
                document.SelectionAlignment = HorizontalAlignment.Center
            Else
                document.SelectionAlignment = If(rightToLeft, HorizontalAlignment.Right, HorizontalAlignment.Left)
            End If
            document.Select([end], 0)
        End Sub

        Public Sub TypeParagraph()
            TypeText(vbLf)
        End Sub

        Public Sub RtlPara()
            rightToLeft = True
        End Sub

        Public Sub LtrPara()
            rightToLeft = False
        End Sub

        Public Sub RtlRun()
            rightToLeft = True
        End Sub

        Public Sub LtrRun()
            rightToLeft = False
        End Sub

        ''' <summary>Moves the caret to the start of the line Count lines down, or to the end of the document.</summary>
        Public Sub MoveDown(ByVal Unit As WdUnits, ByVal Count As Integer)
            Dim line As Integer = document.GetLineFromCharIndex(document.SelectionStart) + Count
            If line < document.Lines.Length Then
                document.Select(document.GetFirstCharIndexFromLine(line), 0)
            Else
                document.Select(document.TextLength, 0)
            End If
        End Sub
    End Class

    Public Class Font
        Public Property Name As String = "Times New Roman"
        Public Property Size As Single = 12
        Public Property Bold As Boolean
    End Class

    Public Class ParagraphFormat
        Public Property Alignment As WdParagraphAlignment = WdParagraphAlignment.wdAlignParagraphJustify
    End Class

    ''' <summary>A place in the document; here a table is a plain region at the caret.</summary>
    Public Class Range
    End Class

    Public Class Document
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class Tables
        Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer, ByVal DefaultTableBehavior As WdDefaultTableBehavior, ByVal AutoFitBehavior As WdAutoFitBehavior) As Table
            Return New Table
        End Function
    End Class

    ''' <summary>A table drawn without a grid: its text is typed at the caret, so Select leaves the caret there.</summary>
    Public Class Table
        Public Property PreferredWidthType As WdPreferredWidthType
        Public Property PreferredWidth As Single

        Public Sub [Select]()
        End Sub
    End Class
End Namespace
