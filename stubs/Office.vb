' Stand-in for Word: the Office command bars (Microsoft.Office.Core) that the add-in calls, shown
' as the Windows Forms menus of the Word stand-in's window, holding only what the add-in calls.

Namespace Microsoft.Office.Core
    Public Enum MsoControlType
        msoControlButton = 1
        msoControlPopup = 10
    End Enum

    ''' <summary>The host's record of a loaded add-in.</summary>
    Public Class COMAddIn
        Public Property [Object] As Object
    End Class

    ''' <summary>The host's menus by name: "Menu Bar" and "Text", the document's right-click menu.</summary>
    Public Class CommandBars
        Private ReadOnly bars As New Dictionary(Of String, CommandBar)

        Friend Sub New(ByVal menuBar As ToolStrip, ByVal textMenu As ToolStrip)
            bars("Menu Bar") = New CommandBar(menuBar)
            bars("Text") = New CommandBar(textMenu)
        End Sub

        Public ReadOnly Property ActiveMenuBar As CommandBar
            Get
                Return bars("Menu Bar")
            End Get
        End Property

        Public ReadOnly Property Item(ByVal Index As Object) As CommandBar
            Get
                Return bars(CStr(Index))
            End Get
        End Property

        ''' <summary>The first control on any bar, at any depth, whose Tag is Tag; Nothing when none is.</summary>
        Public Function FindControl(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing, Optional ByVal Tag As Object = Nothing) As CommandBarControl
            For Each bar As CommandBar In bars.Values
                Dim found As CommandBarControl = Find(bar.Strip.Items, CStr(Tag))
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        Private Function Find(ByVal items As ToolStripItemCollection, ByVal tag As String) As CommandBarControl
            For Each item As ToolStripItem In items
                Dim control As CommandBarControl = TryCast(item.Tag, CommandBarControl)
                If control Is Nothing Then Continue For
                If control.Tag = tag Then Return control
                Dim inner As CommandBarControl = Find(control.Item.DropDownItems, tag)
                If inner IsNot Nothing Then Return inner
            Next
            Return Nothing
        End Function
    End Class

    Public Class CommandBar
        Friend ReadOnly Strip As ToolStrip

        Friend Sub New(ByVal strip As ToolStrip)
            Me.Strip = strip
        End Sub

        Public ReadOnly Property Controls As CommandBarControls
            Get
                Return New CommandBarControls(Strip.Items)
            End Get
        End Property
    End Class

    Public Class CommandBarControls
        Private ReadOnly items As ToolStripItemCollection

        Friend Sub New(ByVal items As ToolStripItemCollection)
            Me.items = items
        End Sub

        ''' <summary>Adds a popup or a button at the end; Id, Parameter, Before and Temporary are not used here.</summary>
        Public Function Add(ByVal Type As MsoControlType, ByVal Id As Object, ByVal Parameter As Object, ByVal Before As Object, ByVal Temporary As Object) As CommandBarControl
            Dim control As CommandBarControl
            If Type = MsoControlType.msoControlPopup Then
                control = New CommandBarPopup
            Else
                control = New CommandBarButton
            End If
            items.Add(control.Item)
            Return control
        End Function
    End Class

    ''' <summary>One menu item; the ToolStripMenuItem that shows it keeps it in its Tag.</summary>
    Public Class CommandBarControl
        Friend ReadOnly Item As New ToolStripMenuItem
        Private separator As ToolStripSeparator

        Friend Sub New()
            Item.Tag = Me
        End Sub

        Public Property Tag As String

        Public Property Caption As String
            Get
                Return Item.Text
            End Get
            Set(ByVal value As String)
                Item.Text = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Item.Available
            End Get
            Set(ByVal value As Boolean)
                Item.Available = value
            End Set
        End Property

        ''' <summary>True draws a separator above the item.</summary>
        Public Property BeginGroup As Boolean
            Get
                Return separator IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                If value = BeginGroup Then Return
                Dim items As ToolStripItemCollection = Item.Owner.Items
                If value Then
                    separator = New ToolStripSeparator
                    items.Insert(items.IndexOf(Item), separator)
                Else
                    items.Remove(separator)
                    separator = Nothing
                End If
            End Set
        End Property

        Public Sub Delete()
            BeginGroup = False
            Item.Owner.Items.Remove(Item)
        End Sub
    End Class

    Public Class CommandBarPopup
        Inherits CommandBarControl

        Public ReadOnly Property Controls As CommandBarControls
            Get
                Return New CommandBarControls(Item.DropDownItems)
            End Get
        End Property
    End Class

    Public Class CommandBarButton
        Inherits CommandBarControl

        ''' <summary>Raised when the user clicks the item.</summary>
        Public Event Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        Friend Sub New()
            AddHandler Item.Click, Sub()
                                       Dim cancelDefault As Boolean
                                       RaiseEvent Click(Me, cancelDefault)
                                   End Sub
        End Sub

        ''' <summary>The keys shown beside the caption; it binds nothing.</summary>
        Public Property ShortcutText As String
            Get
                Return Item.ShortcutKeyDisplayString
            End Get
            Set(ByVal value As String)
                Item.ShortcutKeyDisplayString = value
            End Set
        End Property

        ''' <summary>The macro that the host runs on a click; for an add-in, its own Click handlers run.</summary>
        Public Property OnAction As String
    End Class
End Namespace
