' Stand-in for the C1.Win.C1Command menus and toolbars (the original controls can't be had).
' Commands are shown through WinForms' MenuStrip, ToolStrip and ContextMenuStrip.
Namespace C1.Win.C1Command

    <Flags()> Public Enum ButtonLookFlags
        Text = 1
        Image = 2
    End Enum

    Public Class ClickEventArgs
        Inherits EventArgs
    End Class

    Public Class C1Command
        Inherits Component

        Private mText As String = ""
        Private mEnabled As Boolean = True
        Private mChecked As Boolean

        Public Event Click(ByVal sender As Object, ByVal e As ClickEventArgs)
        ''' <summary>Raised when Text, Enabled or Checked change, so that shown items follow.</summary>
        Friend Event StateChanged As EventHandler

        Public Property Name As String
        Public Property ImageIndex As Integer = -1
        Public Property Shortcut As Shortcut
        Public Property CheckAutoToggle As Boolean
        Public Property ToolTipText As String

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
                RaiseEvent StateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                RaiseEvent StateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(ByVal value As Boolean)
                mChecked = value
                RaiseEvent StateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Sub Invoke()
            If Not Enabled Then Return
            If CheckAutoToggle Then Checked = Not Checked
            RaiseEvent Click(Me, New ClickEventArgs)
        End Sub
    End Class

    Public Class C1CommandMenu
        Inherits C1Command

        Public ReadOnly Property CommandLinks As New ArrayList
    End Class

    ''' <summary>Its link in a menu stands for one item per MDI child of the owner form.</summary>
    Public Class C1CommandMdiList
        Inherits C1Command
    End Class

    Public Class C1ContextMenu
        Inherits C1CommandMenu
    End Class

    Public Class C1CommandLink
        Inherits Component

        Public Property Command As C1Command
        ''' <summary>When set, shown instead of the command's text.</summary>
        Public Property Text As String
        ''' <summary>A separator comes before the link.</summary>
        Public Property Delimiter As Boolean
        ''' <summary>
        ''' ButtonLook, the command's ImageIndex and the holder's ImageList are kept but never
        ''' shown, so LinkButton shows text only. C1ToolBar draws the image when ButtonLook includes
        ''' Image.
        ''' </summary>
        Public Property ButtonLook As ButtonLookFlags

        Friend ReadOnly Property ShownText As String
            Get
                If String.IsNullOrEmpty(Text) Then Return Command.Text
                Return Text
            End Get
        End Property
    End Class

    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Commands As New List(Of C1Command)
        Public Property ImageList As ImageList
        Public Property Owner As Form

        ''' <summary>Shows menu's links as the context menu of control on a right click.</summary>
        Public Sub SetC1ContextMenu(ByVal control As Control, ByVal menu As C1ContextMenu)
            Dim strip As New ContextMenuStrip
            AddHandler strip.Opening, Sub() CommandItems.Fill(strip.Items, menu.CommandLinks, False, control.FindForm())
            control.ContextMenuStrip = strip
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1MainMenu
        Inherits MenuStrip

        Public Property CommandHolder As C1CommandHolder
        Public ReadOnly Property CommandLinks As New ArrayList

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            CommandItems.Fill(Items, CommandLinks, False, Nothing)
        End Sub
    End Class

    Public Class C1ToolBar
        Inherits ToolStrip

        Public Property CommandHolder As C1CommandHolder
        Public ReadOnly Property CommandLinks As New ArrayList

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            CommandItems.Fill(Items, CommandLinks, True, Nothing)
        End Sub
    End Class

    ''' <summary>Builds and keeps up to date the WinForms items that show command links.</summary>
    Friend Class CommandItems

        ''' <summary>Replaces items by one item per link; mdiForm lists its MDI children for a C1CommandMdiList.</summary>
        Friend Shared Sub Fill(ByVal items As ToolStripItemCollection, ByVal links As IList, ByVal asButtons As Boolean, ByVal mdiForm As Form)
            For Each old As ToolStripItem In items.Cast(Of ToolStripItem)().ToList()
                old.Dispose()
            Next
            For Each link As C1CommandLink In links
                If link.Command Is Nothing Then Continue For
                If link.Delimiter AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
                If TypeOf link.Command Is C1CommandMdiList Then
                    If mdiForm Is Nothing Then Continue For
                    For Each child As Form In mdiForm.MdiChildren
                        Dim f As Form = child
                        Dim item As New ToolStripMenuItem(f.Text, Nothing, Sub() f.Activate())
                        item.Checked = f Is mdiForm.ActiveMdiChild
                        items.Add(item)
                    Next
                ElseIf asButtons Then
                    items.Add(New LinkButton(link))
                Else
                    items.Add(New LinkMenuItem(link))
                End If
            Next
        End Sub
    End Class

    Friend Class LinkMenuItem
        Inherits ToolStripMenuItem

        Private ReadOnly mLink As C1CommandLink

        Friend Sub New(ByVal link As C1CommandLink)
            mLink = link
            AddHandler link.Command.StateChanged, AddressOf Sync
            Sync(Nothing, Nothing)
            Dim menu As C1CommandMenu = TryCast(link.Command, C1CommandMenu)
            If menu IsNot Nothing Then
                CommandItems.Fill(DropDownItems, menu.CommandLinks, False, Nothing)
                AddHandler DropDownOpening, Sub() CommandItems.Fill(DropDownItems, menu.CommandLinks, False, Owner.FindForm())
            End If
        End Sub

        Private Sub Sync(ByVal sender As Object, ByVal e As EventArgs)
            Text = mLink.ShownText
            Enabled = mLink.Command.Enabled
            Checked = mLink.Command.Checked
            ShortcutKeys = CType(mLink.Command.Shortcut, Keys)
            ToolTipText = mLink.Command.ToolTipText
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            If Not TypeOf mLink.Command Is C1CommandMenu Then mLink.Command.Invoke()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler mLink.Command.StateChanged, AddressOf Sync
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Friend Class LinkButton
        Inherits ToolStripButton

        Private ReadOnly mLink As C1CommandLink

        Friend Sub New(ByVal link As C1CommandLink)
            mLink = link
            AddHandler link.Command.StateChanged, AddressOf Sync
            Sync(Nothing, Nothing)
        End Sub

        Private Sub Sync(ByVal sender As Object, ByVal e As EventArgs)
            Text = mLink.ShownText
            Enabled = mLink.Command.Enabled
            Checked = mLink.Command.Checked
            ToolTipText = mLink.Command.ToolTipText
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            mLink.Command.Invoke()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            RemoveHandler mLink.Command.StateChanged, AddressOf Sync
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
