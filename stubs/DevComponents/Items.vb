' Stands in for DevComponents DotNetBar (a commercial Windows Forms control library): the
' ExplorerBar, its groups and the items they hold. Each item is shown by a real control that the
' bar lays out under its group's title (a flat button for ButtonItem, a label, a check box, a text
' box, a combo box); a click on the control raises the item's Click, and a click on a group's
' title opens or folds the group.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Class BaseItem
        Inherits Component

        Friend ReadOnly ItemControl As Control
        Friend Group As ExplorerBarGroupItem
        Private _visible As Boolean = True

        Public Event Click As EventHandler

        Friend Sub New(itemControl As Control)
            Me.ItemControl = itemControl
            AddHandler itemControl.Click, Sub(sender, e) RaiseEvent Click(Me, e)
        End Sub

        Public Property Name As String
        Public Property ThemeAware As Boolean

        Public Property Text As String
            Get
                Return ItemControl.Text
            End Get
            Set(value As String)
                ItemControl.Text = value
                Relayout()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Relayout()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return ItemControl.Enabled
            End Get
            Set(value As Boolean)
                ItemControl.Enabled = value
            End Set
        End Property

        Public Property Cursor As Cursor
            Get
                Return ItemControl.Cursor
            End Get
            Set(value As Cursor)
                ItemControl.Cursor = value
            End Set
        End Property

        Friend Overridable Sub Relayout()
            If Group IsNot Nothing Then Group.Relayout()
        End Sub
    End Class

    ''' <summary>The items of a group, or the groups of a bar; each one added is handed to the owner.</summary>
    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)
        Private ReadOnly _added As Action(Of BaseItem)

        Friend Sub New(added As Action(Of BaseItem))
            _added = added
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each item As BaseItem In items
                Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            _added(item)
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Public Sub New()
            MyBase.New(New Button With {.FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft})
            DirectCast(ItemControl, Button).FlatAppearance.BorderSize = 0
        End Sub

        Public Property ButtonStyle As eButtonStyle
        ''' <summary>
        ''' These hover settings are kept and never applied: the button does not change colour or
        ''' underline its text under the mouse, as DotNetBar's items do.
        ''' </summary>
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property HotFontUnderline As Boolean
        Public Property HotForeColor As Color

        Public Property ForeColor As Color
            Get
                Return ItemControl.ForeColor
            End Get
            Set(value As Color)
                ItemControl.ForeColor = value
            End Set
        End Property
    End Class

    Public Class LabelItem
        Inherits BaseItem

        Public Sub New()
            MyBase.New(New Label With {.TextAlign = ContentAlignment.MiddleLeft})
        End Sub
    End Class

    Public Class CheckBoxItem
        Inherits BaseItem

        Public Event CheckedChanged(sender As Object, e As CheckBoxChangeEventArgs)

        Public Sub New()
            MyBase.New(New CheckBox)
            AddHandler Box.CheckedChanged, Sub(sender, e) RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs)
        End Sub

        Private ReadOnly Property Box As CheckBox
            Get
                Return DirectCast(ItemControl, CheckBox)
            End Get
        End Property

        Public Property Checked As Boolean
            Get
                Return Box.Checked
            End Get
            Set(value As Boolean)
                Box.Checked = value
            End Set
        End Property
    End Class

    Public Class TextBoxItem
        Inherits BaseItem

        Public Event TextChanged As EventHandler

        Public Sub New()
            MyBase.New(New TextBox)
            AddHandler ItemControl.TextChanged, Sub(sender, e) RaiseEvent TextChanged(Me, e)
        End Sub

        Public Property Caption As String
        Public Property WatermarkColor As Color

        Public Property ControlText As String
            Get
                Return ItemControl.Text
            End Get
            Set(value As String)
                ItemControl.Text = value
            End Set
        End Property
    End Class

    Public Class ComboBoxItem
        Inherits BaseItem

        Public Event ComboBoxTextChanged As EventHandler
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            MyBase.New(New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList})
            AddHandler Combo.TextChanged, Sub(sender, e) RaiseEvent ComboBoxTextChanged(Me, e)
            AddHandler Combo.SelectedIndexChanged, Sub(sender, e) RaiseEvent SelectedIndexChanged(Me, e)
        End Sub

        Private ReadOnly Property Combo As ComboBox
            Get
                Return DirectCast(ItemControl, ComboBox)
            End Get
        End Property

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return Combo.Items
            End Get
        End Property

        Public ReadOnly Property ControlText As String
            Get
                Return Combo.Text
            End Get
        End Property

        Public Property DropDownHeight As Integer
            Get
                Return Combo.DropDownHeight
            End Get
            Set(value As Integer)
                Combo.DropDownHeight = value
            End Set
        End Property

        Public Property ItemHeight As Integer
            Get
                Return Combo.ItemHeight
            End Get
            Set(value As Integer)
                Combo.ItemHeight = value
            End Set
        End Property
    End Class

    ''' <summary>A group of an ExplorerBar: its title is a label that opens or folds the group when
    ''' clicked; ExpandChange is raised whenever Expanded changes, from a click or from code.</summary>
    Public Class ExplorerBarGroupItem
        Inherits BaseItem

        Friend Bar As ExplorerBar
        Private _expanded As Boolean

        Public Event ExpandChange As EventHandler

        Public Sub New()
            MyBase.New(New Label With {.TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ActiveCaption,
                                       .ForeColor = SystemColors.ActiveCaptionText})
            ItemControl.Font = New Font(ItemControl.Font, FontStyle.Bold)
            SubItems = New SubItemsCollection(Sub(item)
                                                  item.Group = Me
                                                  Relayout()
                                              End Sub)
            AddHandler ItemControl.Click, Sub(sender, e) Expanded = Not Expanded
        End Sub

        Public ReadOnly Property SubItems As SubItemsCollection
        Public ReadOnly Property BackStyle As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public ReadOnly Property TitleHotStyle As New ElementStyle
        Public Property ExpandBackColor As Color
        Public Property ExpandBorderColor As Color
        Public Property ExpandForeColor As Color
        Public Property ExpandHotBackColor As Color
        Public Property ExpandHotBorderColor As Color
        Public Property ExpandHotForeColor As Color
        Public Property StockStyle As eExplorerBarStockStyle
        Public Property XPSpecialGroup As Boolean

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                If value = _expanded Then Return
                _expanded = value
                Relayout()
                RaiseEvent ExpandChange(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Sub Relayout()
            If Bar IsNot Nothing Then Bar.LayoutGroups()
        End Sub
    End Class

    ''' <summary>A scrolling panel that shows its groups one under the other, each title followed,
    ''' when the group is open, by the controls of its visible items.</summary>
    Public Class ExplorerBar
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            AutoScroll = True
            Groups = New SubItemsCollection(Sub(group)
                                                DirectCast(group, ExplorerBarGroupItem).Bar = Me
                                                LayoutGroups()
                                            End Sub)
        End Sub

        Public ReadOnly Property Groups As SubItemsCollection
        Public ReadOnly Property BackStyle As New ElementStyle
        ''' <summary>
        ''' Both image lists are kept and never drawn, so no group title or item shows an image
        ''' here, unlike DotNetBar's ExplorerBar, which draws them next to the text.
        ''' </summary>
        Public Property GroupImages As ImageList
        Public Property Images As ImageList
        Public Property StockStyle As eExplorerBarStockStyle
        Public Property ThemeAware As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutGroups()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If Groups IsNot Nothing Then LayoutGroups()
        End Sub

        Friend Sub LayoutGroups()
            Dim width As Integer = ClientSize.Width - 8
            Dim y As Integer = AutoScrollPosition.Y + 4
            SuspendLayout()
            For Each group As ExplorerBarGroupItem In Groups
                y = Place(group, group.Visible, 4, y, width)
                For Each item As BaseItem In group.SubItems
                    y = Place(item, group.Visible AndAlso group.Expanded AndAlso item.Visible, 12, y, width - 8)
                Next
                If group.Visible Then y += 6
            Next
            ResumeLayout()
        End Sub

        Private Function Place(item As BaseItem, shown As Boolean, x As Integer, y As Integer, width As Integer) As Integer
            Dim c As Control = item.ItemControl
            If c.Parent IsNot Me Then Controls.Add(c)
            c.Visible = shown
            If Not shown Then Return y
            Dim height As Integer = Math.Max(22, TextRenderer.MeasureText(c.Text, c.Font, New Size(width, 0), TextFormatFlags.WordBreak).Height + 8)
            c.SetBounds(x, y, width, height)
            Return y + height + 2
        End Function
    End Class

End Namespace
