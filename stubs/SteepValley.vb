' Stand-in for the SteepValley XP controls library (namespaces SteepValley.Windows.Forms and
' SteepValley.Windows.Forms.ThemedControls), which no package registry serves. Only what the
' program's designer files and code set or call is here, built on the framework's own controls:
' a link label with an icon, a horizontal rule, and a task box with a header band.
Imports System.Drawing.Drawing2D

Namespace SteepValley.Windows.Forms

    ''' <summary>A LinkLabel that draws Icon at its left and its text after the icon.</summary>
    Public Class XPLinkedLabelIcon
        Inherits LinkLabel

        Private Const IconSide As Integer = 16
        Private Const IconGap As Integer = 3
        Private _icon As Icon

        Public Property Icon As Icon
            Get
                Return _icon
            End Get
            Set(value As Icon)
                _icon = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Where the text starts: after the icon, if there is one.</summary>
        Private ReadOnly Property TextLeft As Integer
            Get
                Return If(_icon Is Nothing, 0, IconSide + IconGap)
            End Get
        End Property

        ' The base class lays the link out from x = 0 and hit-tests the mouse against that layout,
        ' while the text is drawn TextLeft further right: mouse positions are moved back to match.
        ' (Padding would do it on one framework, but Mono offsets the link area twice.)
        Private Function ToLayout(e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X - TextLeft, e.Y, e.Delta)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(ToLayout(e))
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(ToLayout(e))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(ToLayout(e))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' LinkLabel is opaque: it paints its own background (the parent's, when transparent).
            InvokePaintBackground(Me, e)
            Dim g As Graphics = e.Graphics
            If _icon IsNot Nothing Then
                Dim side As Integer = Math.Min(IconSide, ClientSize.Height)
                If side > 0 Then g.DrawIcon(_icon, New Rectangle(0, (ClientSize.Height - side) \ 2, side, side))
            End If
            If String.IsNullOrEmpty(Text) Then Return
            Dim colour As Color
            If Not Enabled Then
                colour = DisabledLinkColor
            ElseIf LinkVisited OrElse (Links.Count > 0 AndAlso Links(0).Visited) Then
                colour = VisitedLinkColor
            Else
                colour = LinkColor
            End If
            Dim style As FontStyle = Font.Style
            If LinkBehavior <> LinkBehavior.NeverUnderline Then style = style Or FontStyle.Underline
            Using f As New Font(Font, style), br As New SolidBrush(colour), sf As New StringFormat(StringFormatFlags.NoWrap)
                sf.Trimming = StringTrimming.EllipsisCharacter
                sf.HotkeyPrefix = If(UseMnemonic, System.Drawing.Text.HotkeyPrefix.Show, System.Drawing.Text.HotkeyPrefix.None)
                g.DrawString(Text, f, br, New RectangleF(TextLeft, 0, Math.Max(0, ClientSize.Width - TextLeft), ClientSize.Height), sf)
            End Using
        End Sub
    End Class

    ''' <summary>A horizontal rule across the middle of the control.</summary>
    Public Class XPLine
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Selectable, False)
            TabStop = False
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y As Integer = ClientSize.Height \ 2
            Dim right As Integer = ClientSize.Width - 1
            If right < 0 Then Return
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, y, right, y)
            e.Graphics.DrawLine(SystemPens.ControlLightLight, 0, y + 1, right, y + 1)
        End Sub
    End Class

End Namespace

Namespace SteepValley.Windows.Forms.ThemedControls

    Public Enum ThemeStyle
        Custom
    End Enum

    ''' <summary>The colours, fonts and chevron images of an XPTaskBox.</summary>
    Public Class ThemeFormat
        Public Property BodyColor As Color = Color.FromArgb(240, 241, 245)
        Public Property BodyFont As Font = Control.DefaultFont
        Public Property BodyTextColor As Color = Color.FromArgb(104, 104, 127)
        Public Property BorderColor As Color = Color.White
        Public Property ChevronDown As Bitmap
        Public Property ChevronDownHighlight As Bitmap
        Public Property ChevronUp As Bitmap
        Public Property ChevronUpHighlight As Bitmap
        Public Property HeaderFont As Font = New Font(Control.DefaultFont, FontStyle.Bold)
        Public Property HeaderTextColor As Color = Color.White
        Public Property HeaderTextHighlightColor As Color = Color.FromArgb(255, 255, 128)
        Public Property LeftHeaderColor As Color = Color.FromArgb(102, 145, 215)
        Public Property RightHeaderColor As Color = Color.FromArgb(9, 42, 127)
    End Class

    ''' <summary>
    ''' A Panel with a header band (LeftHeaderColor to RightHeaderColor, HeaderText) a little below
    ''' its top and a body in BodyColor with a BorderColor border beneath it.
    ''' </summary>
    Public Class XPTaskBox
        Inherits Panel

        Private Const HeaderTop As Integer = 12
        Private Const HeaderHeight As Integer = 25
        Private _headerText As String = ""
        Private ReadOnly _format As New ThemeFormat()

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property HeaderText As String
            Get
                Return _headerText
            End Get
            Set(value As String)
                _headerText = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property Theme As ThemeStyle = ThemeStyle.Custom

        Public ReadOnly Property ThemeFormat As ThemeFormat
            Get
                Return _format
            End Get
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Dim w As Integer = ClientSize.Width
            Dim h As Integer = ClientSize.Height
            If w <= 0 OrElse h <= HeaderTop Then Return
            Dim g As Graphics = e.Graphics

            Dim header As New Rectangle(0, HeaderTop, w, Math.Min(HeaderHeight, h - HeaderTop))
            Using br As New LinearGradientBrush(header, _format.LeftHeaderColor, _format.RightHeaderColor, LinearGradientMode.Horizontal)
                g.FillRectangle(br, header)
            End Using
            If _headerText.Length > 0 Then
                Using sf As New StringFormat(StringFormatFlags.NoWrap)
                    sf.LineAlignment = StringAlignment.Center
                    sf.Trimming = StringTrimming.EllipsisCharacter
                    Using br As New SolidBrush(_format.HeaderTextColor)
                        g.DrawString(_headerText, If(_format.HeaderFont, Font), br,
                                     New RectangleF(10, header.Top, Math.Max(0, w - 14), header.Height), sf)
                    End Using
                End Using
            End If

            Dim body As New Rectangle(0, header.Bottom, w, h - header.Bottom)
            If body.Height <= 0 Then Return
            Using br As New SolidBrush(_format.BodyColor)
                g.FillRectangle(br, body)
            End Using
            Using pen As New Pen(_format.BorderColor)
                g.DrawLine(pen, body.Left, body.Top, body.Left, body.Bottom - 1)
                g.DrawLine(pen, body.Right - 1, body.Top, body.Right - 1, body.Bottom - 1)
                g.DrawLine(pen, body.Left, body.Bottom - 1, body.Right - 1, body.Bottom - 1)
            End Using
        End Sub
    End Class

End Namespace
