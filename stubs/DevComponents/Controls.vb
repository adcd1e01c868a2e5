' Stands in for DevComponents DotNetBar (a commercial Windows Forms control library): the controls
' of DevComponents.DotNetBar and DevComponents.DotNetBar.Controls. Each one is the nearest Windows
' Forms control, so what it shows and raises is real; the style settings are kept and not drawn.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Class LabelX
        Inherits Label
        Public Property SingleLineColor As Color
        Public Property TextLineAlignment As StringAlignment
        Public Property WordWrap As Boolean
    End Class

    Public Class ButtonX
        Inherits Button
        Public Property ColorTable As eButtonColor
        Public Property ImageFixedSize As Size
        Public Property ImagePosition As eImagePosition
        Public Property ImageTextSpacing As Integer
        Public Property TextAlignment As eButtonTextAlignment
        Public Property Tooltip As String
    End Class

    Public Class PanelEx
        Inherits Panel
        Public Property CanvasColor As Color
        Public ReadOnly Property Style As New ItemStyle
    End Class

    ''' <summary>A panel under a title bar that shows TitleText; with ExpandOnTitleClick a click on
    ''' the title folds the panel up to its title and a second click opens it again.</summary>
    Public Class ExpandablePanel
        Inherits Panel
        Private _titleText As String = ""
        Private _titleHeight As Integer = 26
        Private _openHeight As Integer

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        ''' <summary>
        ''' ExpandButtonVisible is kept but no expand button is ever drawn, so only a click on the
        ''' title bar folds the panel, whereas DotNetBar's panel shows an expand button in its
        ''' title.
        ''' </summary>
        Public Property ExpandButtonVisible As Boolean = True
        Public Property ExpandOnTitleClick As Boolean
        Public ReadOnly Property Style As New ItemStyle
        Public ReadOnly Property TitleStyle As New ItemStyle

        Public Property TitleText As String
            Get
                Return _titleText
            End Get
            Set(value As String)
                _titleText = value
                Invalidate()
            End Set
        End Property

        Public Property TitleHeight As Integer
            Get
                Return _titleHeight
            End Get
            Set(value As Integer)
                _titleHeight = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim title As New Rectangle(0, 0, Width, _titleHeight)
            Dim back As Color = If(TitleStyle.BackColor1.Color.IsEmpty, SystemColors.ActiveCaption, TitleStyle.BackColor1.Color)
            Dim fore As Color = If(TitleStyle.ForeColor.Color.IsEmpty, SystemColors.ActiveCaptionText, TitleStyle.ForeColor.Color)
            Using brush As New SolidBrush(back)
                e.Graphics.FillRectangle(brush, title)
            End Using
            title.X += TitleStyle.MarginLeft
            TextRenderer.DrawText(e.Graphics, _titleText, If(TitleStyle.Font, Font), title, fore, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If ExpandOnTitleClick AndAlso e.Y < _titleHeight Then
                If Height > _titleHeight Then
                    _openHeight = Height
                    Height = _titleHeight
                Else
                    Height = _openHeight
                End If
            End If
        End Sub
    End Class

    Public Class CheckBoxChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class MarkupLinkClickEventArgs
        Inherits EventArgs
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox
        Public ReadOnly Property Border As New ElementStyle
    End Class

    Public Class CheckBoxX
        Inherits CheckBox
        Public Property CheckBoxPosition As eCheckBoxPosition
        Public Property CheckValue As Object
        Public Property CheckValueIndeterminate As Object
        Public Property Style As eDotNetBarStyle

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
    End Class

    ''' <summary>A combo box. The designers set DrawMode to OwnerDrawFixed, so it draws each
    ''' item's text itself.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class ListViewEx
        Inherits ListView
        Public ReadOnly Property Border As New ElementStyle
        Public Property DisabledForeColor As Color
    End Class

    Public Class DataGridViewX
        Inherits DataGridView
        Public Property HighlightSelectedColumnHeaders As Boolean
    End Class

    Public Class ProgressBarX
        Inherits ProgressBar
        Public Property TextVisible As Boolean
    End Class

    ''' <summary>
    ''' A plain picture box: DotNetBar's ReflectionImage draws a mirrored reflection under its
    ''' image, which this stub does not draw.
    ''' </summary>
    Public Class ReflectionImage
        Inherits PictureBox
        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

    ''' <summary>
    ''' A plain label: the mirrored reflection of the text that DotNetBar's ReflectionLabel draws is
    ''' not drawn here.
    ''' </summary>
    Public Class ReflectionLabel
        Inherits Label
    End Class

    ''' <summary>
    ''' A plain panel: DotNetBar's GroupPanel draws a frame with its Text as a caption, while this
    ''' stub draws no frame and no caption.
    ''' </summary>
    Public Class GroupPanel
        Inherits Panel
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public ReadOnly Property Style As New ElementStyle
        Public Property TitleImagePosition As eTitleImagePosition
    End Class

End Namespace
