' Stand-in for the NicePanel control library (namespace PureComponents.NicePanel), which no
' package registry serves. Only what the program's designer files and code set or call is here,
' built on the framework's own Panel: a header band with text, image and close / minimize /
' maximize buttons, a footer band with text, and a body with a border, in the colours of Style.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace PureComponents.NicePanel

    Public Enum ImageClipArt
        None
        FolderGear
        Information
    End Enum

    Public Enum ContainerImageSize
        Small
        Medium
        Large
    End Enum

    Public Enum MouseMoveTarget
        Control = 0
        Form = 1
        None = 2
    End Enum

    Public Enum BorderStyle
        Solid
        DoubleLine
        FadingFull
    End Enum

    Public Enum CaptionAlign
        Left
        Center
    End Enum

    Public Enum FillStyle
        Solid
        Gradient
        LightGradient
        DarkGradient
        DiagonalForward
        DiagonalBackward
        VerticalFading
        HorizontalFading
    End Enum

    Public Enum Shape
        Squared
        Boxed
        Rectangular
    End Enum

    Public Enum PanelHeaderSize
        Small
        Normal
        Medium
        Large
    End Enum

    ''' <summary>An image for the panel's body; kept, not drawn.</summary>
    Public Class ContainerImage
        Public Property Alignment As ContentAlignment = ContentAlignment.BottomLeft
        Public Property ClipArt As ImageClipArt = ImageClipArt.None
        Public Property Image As Image
        Public Property Size As ContainerImageSize = ContainerImageSize.Medium
        Public Property Transparency As Integer
    End Class

    ''' <summary>An image for the header or the footer band; Image is drawn before the text.</summary>
    Public Class HeaderImage
        ''' <summary>
        ''' In this stub ClipArt is only stored. DrawBand paints just Image, so a clip art value
        ''' with no Image leaves the band without a picture. The library draws its built-in picture
        ''' for that value.
        ''' </summary>
        Public Property ClipArt As ImageClipArt = ImageClipArt.None
        Public Property Image As Image
    End Class

    ''' <summary>Colours, fill, border and font of the panel's body.</summary>
    Public Class ContainerStyle
        Public Property BackColor As Color = Color.FromArgb(206, 220, 241)
        Public Property BaseColor As Color = Color.Transparent
        Public Property BorderColor As Color = Color.FromArgb(1, 45, 150)
        Public Property BorderStyle As BorderStyle = BorderStyle.Solid
        Public Property CaptionAlign As CaptionAlign = CaptionAlign.Left
        Public Property FadeColor As Color = Color.White
        Public Property FillStyle As FillStyle = FillStyle.Solid
        Public Property FlashItemBackColor As Color = Color.Red
        Public Property FocusItemBackColor As Color = Color.White
        Public Property Font As Font = Control.DefaultFont
        Public Property ForeColor As Color = Color.Black
        Public Property Shape As Shape = Shape.Squared
    End Class

    ''' <summary>Colours, fill, font and height of the header or the footer band.</summary>
    Public Class PanelHeaderStyle
        Public Property BackColor As Color = Color.FromArgb(102, 145, 215)
        Public Property ButtonColor As Color = Color.FromArgb(206, 216, 237)
        Public Property FadeColor As Color = Color.FromArgb(9, 42, 127)
        Public Property FillStyle As FillStyle = FillStyle.Gradient
        Public Property FlashBackColor As Color = Color.FromArgb(243, 122, 1)
        Public Property FlashFadeColor As Color = Color.FromArgb(255, 215, 159)
        Public Property FlashForeColor As Color = Color.White
        Public Property Font As Font = Control.DefaultFont
        Public Property ForeColor As Color = Color.White
        Public Property Size As PanelHeaderSize = PanelHeaderSize.Normal
    End Class

    ''' <summary>The styles of the body, the header and the footer.</summary>
    Public Class PanelStyle
        Public Property ContainerStyle As ContainerStyle = New ContainerStyle()
        Public Property HeaderStyle As PanelHeaderStyle = New PanelHeaderStyle()
        Public Property FooterStyle As PanelHeaderStyle = New PanelHeaderStyle() With {.Size = PanelHeaderSize.Small}
    End Class

    ''' <summary>
    ''' A Panel that paints a header band (HeaderText, HeaderImage and buttons), a footer band
    ''' (FooterText, FooterImage) and a body with a border. Children stay where the designer puts
    ''' them; a plain Panel docked at the top or bottom is made transparent so the bands show
    ''' through it.
    ''' </summary>
    Public Class NicePanel
        Inherits Panel

        Private _headerText As String = ""
        Private _footerText As String = ""
        Private _style As PanelStyle = New PanelStyle()
        Private _headerImage As HeaderImage = New HeaderImage()
        Private _footerImage As HeaderImage = New HeaderImage()
        Private _closeButton As Boolean
        Private _minimizeButton As Boolean
        Private _maximizeButton As Boolean
        Private ReadOnly _btnClose As HeaderButton
        Private ReadOnly _btnMaximize As HeaderButton
        Private ReadOnly _btnMinimize As HeaderButton

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.SupportsTransparentBackColor, True)
            _btnClose = New HeaderButton(Me, HeaderButtonKind.Close)
            _btnMaximize = New HeaderButton(Me, HeaderButtonKind.Maximize)
            _btnMinimize = New HeaderButton(Me, HeaderButtonKind.Minimize)
            For Each b As HeaderButton In New HeaderButton() {_btnClose, _btnMaximize, _btnMinimize}
                b.Visible = False
                Controls.Add(b)
            Next
            LayoutButtons()
        End Sub

        ' ---- members with something to show ----

        Public Property HeaderText As String
            Get
                Return _headerText
            End Get
            Set(value As String)
                _headerText = If(value, "")
                Invalidate(True)
            End Set
        End Property

        Public Property FooterText As String
            Get
                Return _footerText
            End Get
            Set(value As String)
                _footerText = If(value, "")
                Invalidate(True)
            End Set
        End Property

        Public Property Style As PanelStyle
            Get
                Return _style
            End Get
            Set(value As PanelStyle)
                _style = If(value, New PanelStyle())
                LayoutButtons()
                Invalidate(True)
            End Set
        End Property

        Public Property HeaderImage As HeaderImage
            Get
                Return _headerImage
            End Get
            Set(value As HeaderImage)
                _headerImage = value
                Invalidate(True)
            End Set
        End Property

        Public Property FooterImage As HeaderImage
            Get
                Return _footerImage
            End Get
            Set(value As HeaderImage)
                _footerImage = value
                Invalidate(True)
            End Set
        End Property

        Public Property CloseButton As Boolean
            Get
                Return _closeButton
            End Get
            Set(value As Boolean)
                _closeButton = value
                LayoutButtons()
            End Set
        End Property

        Public Property MinimizeButton As Boolean
            Get
                Return _minimizeButton
            End Get
            Set(value As Boolean)
                _minimizeButton = value
                LayoutButtons()
            End Set
        End Property

        Public Property MaximizeButton As Boolean
            Get
                Return _maximizeButton
            End Get
            Set(value As Boolean)
                _maximizeButton = value
                LayoutButtons()
            End Set
        End Property

        ' ---- members kept only ----

        Public Property CollapseButton As Boolean
        Public Property ContextMenuButton As Boolean
        ''' <summary>
        ''' Setting IsExpanded to False changes nothing in this stub: the panel keeps its full
        ''' height. The library collapses the panel down to its header.
        ''' </summary>
        Public Property IsExpanded As Boolean = True
        Public Property OriginalHeight As Integer
        Public Property OriginalFooterVisible As Boolean = True
        ''' <summary>
        ''' In this stub this value is only stored, so dragging the header moves nothing. The
        ''' library moves the panel or its form when the header is dragged, as this value names.
        ''' </summary>
        Public Property MouseMoveTarget As MouseMoveTarget = MouseMoveTarget.Control
        Public Property ContainerImage As ContainerImage = New ContainerImage()

        ' ---- bands ----

        Private ReadOnly Property HeaderStyleOrDefault As PanelHeaderStyle
            Get
                If _style.HeaderStyle Is Nothing Then _style.HeaderStyle = New PanelHeaderStyle()
                Return _style.HeaderStyle
            End Get
        End Property

        Private ReadOnly Property FooterStyleOrDefault As PanelHeaderStyle
            Get
                If _style.FooterStyle Is Nothing Then _style.FooterStyle = New PanelHeaderStyle() With {.Size = PanelHeaderSize.Small}
                Return _style.FooterStyle
            End Get
        End Property

        Private ReadOnly Property ContainerStyleOrDefault As ContainerStyle
            Get
                If _style.ContainerStyle Is Nothing Then _style.ContainerStyle = New ContainerStyle()
                Return _style.ContainerStyle
            End Get
        End Property

        ''' <summary>Height in pixels of a band of the given size.</summary>
        Private Shared Function BandHeight(size As PanelHeaderSize) As Integer
            Select Case size
                Case PanelHeaderSize.Small : Return 20
                Case PanelHeaderSize.Normal : Return 24
                Case PanelHeaderSize.Medium : Return 26
                Case Else : Return 36
            End Select
        End Function

        Private ReadOnly Property HeaderRect As Rectangle
            Get
                Return New Rectangle(0, 0, ClientSize.Width, Math.Min(BandHeight(HeaderStyleOrDefault.Size), ClientSize.Height))
            End Get
        End Property

        Private ReadOnly Property FooterRect As Rectangle
            Get
                Dim h As Integer = Math.Min(BandHeight(FooterStyleOrDefault.Size), ClientSize.Height)
                Return New Rectangle(0, ClientSize.Height - h, ClientSize.Width, h)
            End Get
        End Property

        ' ---- painting ----

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim client As Rectangle = ClientRectangle
            If client.Width <= 0 OrElse client.Height <= 0 Then Return
            Dim cs As ContainerStyle = ContainerStyleOrDefault
            Fill(g, client, cs.BackColor, cs.FadeColor, cs.FillStyle)

            Dim align As StringAlignment = If(cs.CaptionAlign = CaptionAlign.Center, StringAlignment.Center, StringAlignment.Near)
            Dim header As Rectangle = HeaderRect
            Dim hs As PanelHeaderStyle = HeaderStyleOrDefault
            Fill(g, header, hs.BackColor, hs.FadeColor, hs.FillStyle)
            Dim textRight As Integer = header.Right - 4
            For Each b As HeaderButton In New HeaderButton() {_btnClose, _btnMaximize, _btnMinimize}
                If b.Visible Then textRight = Math.Min(textRight, b.Left - 4)
            Next
            DrawBand(g, header, textRight, _headerText, If(_headerImage Is Nothing, Nothing, _headerImage.Image), hs, align)

            Dim footer As Rectangle = FooterRect
            Dim fs As PanelHeaderStyle = FooterStyleOrDefault
            Fill(g, footer, fs.BackColor, fs.FadeColor, fs.FillStyle)
            DrawBand(g, footer, footer.Right - 4, _footerText, If(_footerImage Is Nothing, Nothing, _footerImage.Image), fs, align)

            DrawBorder(g, client, cs)
        End Sub

        Private Shared Sub DrawBand(g As Graphics, band As Rectangle, textRight As Integer, text As String,
                                    image As Image, st As PanelHeaderStyle, align As StringAlignment)
            Dim x As Integer = band.Left + 6
            If image IsNot Nothing Then
                Dim side As Integer = Math.Min(band.Height - 4, Math.Max(image.Width, image.Height))
                If side > 0 Then
                    Dim w As Integer = CInt(side * image.Width / Math.Max(image.Width, image.Height))
                    Dim h As Integer = CInt(side * image.Height / Math.Max(image.Width, image.Height))
                    g.DrawImage(image, New Rectangle(x, band.Top + (band.Height - h) \ 2, w, h))
                    x += w + 4
                End If
            End If
            If String.IsNullOrEmpty(text) OrElse textRight <= x Then Return
            Using sf As New StringFormat(StringFormatFlags.NoWrap)
                sf.Alignment = align
                sf.LineAlignment = StringAlignment.Center
                sf.Trimming = StringTrimming.EllipsisCharacter
                Using br As New SolidBrush(st.ForeColor)
                    g.DrawString(text, If(st.Font, DefaultFont), br,
                                 New RectangleF(x, band.Top, textRight - x, band.Height), sf)
                End Using
            End Using
        End Sub

        Private Shared Sub DrawBorder(g As Graphics, client As Rectangle, cs As ContainerStyle)
            Dim r As New Rectangle(client.X, client.Y, client.Width - 1, client.Height - 1)
            Using pen As New Pen(cs.BorderColor)
                g.DrawRectangle(pen, r)
                If cs.BorderStyle = Global.PureComponents.NicePanel.BorderStyle.DoubleLine AndAlso r.Width > 4 AndAlso r.Height > 4 Then
                    r.Inflate(-2, -2)
                    g.DrawRectangle(pen, r)
                ElseIf cs.BorderStyle = Global.PureComponents.NicePanel.BorderStyle.FadingFull AndAlso r.Width > 2 AndAlso r.Height > 2 Then
                    r.Inflate(-1, -1)
                    Using pen2 As New Pen(Blend(cs.BorderColor, cs.BackColor))
                        g.DrawRectangle(pen2, r)
                    End Using
                End If
            End Using
        End Sub

        ''' <summary>Fills r in back, or from back to fade for the gradient and fading styles.</summary>
        Private Shared Sub Fill(g As Graphics, r As Rectangle, back As Color, fade As Color, style As FillStyle)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            If style = FillStyle.Solid OrElse back = fade Then
                Using br As New SolidBrush(back)
                    g.FillRectangle(br, r)
                End Using
                Return
            End If
            Dim mode As LinearGradientMode
            Select Case style
                Case FillStyle.HorizontalFading : mode = LinearGradientMode.Horizontal
                Case FillStyle.DiagonalForward : mode = LinearGradientMode.ForwardDiagonal
                Case FillStyle.DiagonalBackward : mode = LinearGradientMode.BackwardDiagonal
                Case Else : mode = LinearGradientMode.Vertical
            End Select
            Using br As New LinearGradientBrush(r, back, fade, mode)
                g.FillRectangle(br, r)
            End Using
        End Sub

        Private Shared Function Blend(a As Color, b As Color) As Color
            Return Color.FromArgb((CInt(a.R) + b.R) \ 2, (CInt(a.G) + b.G) \ 2, (CInt(a.B) + b.B) \ 2)
        End Function

        ' ---- children ----

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is HeaderButton Then Return
            AddHandler e.Control.DockChanged, AddressOf Child_DockChanged
            MakeBandPanelTransparent(e.Control)
            ' The header buttons stay above whatever the designer docks over the header.
            If _btnClose IsNot Nothing Then
                _btnMinimize.BringToFront()
                _btnMaximize.BringToFront()
                _btnClose.BringToFront()
            End If
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            RemoveHandler e.Control.DockChanged, AddressOf Child_DockChanged
            MyBase.OnControlRemoved(e)
        End Sub

        Private Sub Child_DockChanged(sender As Object, e As EventArgs)
            MakeBandPanelTransparent(DirectCast(sender, Control))
        End Sub

        ''' <summary>A plain Panel docked over the header or the footer lets the band show through.</summary>
        Private Shared Sub MakeBandPanelTransparent(c As Control)
            If c.GetType() Is GetType(Panel) AndAlso (c.Dock = DockStyle.Top OrElse c.Dock = DockStyle.Bottom) Then
                c.BackColor = Color.Transparent
            End If
        End Sub

        ' ---- header buttons ----

        ' Layout also runs after the form's automatic scaling has moved the buttons.
        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            LayoutButtons()
        End Sub

        ''' <summary>Puts the wanted buttons at the right of the header: close, maximize, minimize.</summary>
        Private Sub LayoutButtons()
            If _btnClose Is Nothing Then Return
            Dim header As Rectangle = HeaderRect
            Dim side As Integer = Math.Max(12, Math.Min(18, header.Height - 6))
            Dim top As Integer = Math.Max(0, (header.Height - side) \ 2)
            Dim x As Integer = ClientSize.Width - 6
            Dim changed As Boolean = False
            For Each item As Tuple(Of HeaderButton, Boolean) In {Tuple.Create(_btnClose, _closeButton),
                                                                 Tuple.Create(_btnMaximize, _maximizeButton),
                                                                 Tuple.Create(_btnMinimize, _minimizeButton)}
                Dim b As HeaderButton = item.Item1
                If b.Visible <> item.Item2 Then
                    b.Visible = item.Item2
                    changed = True
                End If
                If item.Item2 Then
                    x -= side
                    Dim r As New Rectangle(x, top, side, side)
                    If b.Bounds <> r Then
                        b.Bounds = r
                        changed = True
                    End If
                    x -= 2
                End If
            Next
            ' The header text stops before the buttons.
            If changed Then Invalidate(New Rectangle(0, 0, ClientSize.Width, header.Height), True)
        End Sub

        Private Sub HeaderButtonClicked(kind As HeaderButtonKind)
            Dim f As Form = FindForm()
            If f Is Nothing Then Return
            Select Case kind
                Case HeaderButtonKind.Close
                    f.DialogResult = DialogResult.Cancel
                    f.Close()
                Case HeaderButtonKind.Minimize
                    f.WindowState = FormWindowState.Minimized
                Case HeaderButtonKind.Maximize
                    f.WindowState = If(f.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
            End Select
        End Sub

        Private Enum HeaderButtonKind
            Close
            Maximize
            Minimize
        End Enum

        ''' <summary>A small button in the header, in the header's ButtonColor, with a drawn glyph.</summary>
        Private Class HeaderButton
            Inherits Control

            Private ReadOnly _owner As NicePanel
            Private ReadOnly _kind As HeaderButtonKind

            Public Sub New(owner As NicePanel, kind As HeaderButtonKind)
                _owner = owner
                _kind = kind
                SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                         ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
                SetStyle(ControlStyles.Selectable, False)
                TabStop = False
                Cursor = Cursors.Hand
            End Sub

            Protected Overrides Sub OnClick(e As EventArgs)
                MyBase.OnClick(e)
                _owner.HeaderButtonClicked(_kind)
            End Sub

            Protected Overrides Sub OnPaintBackground(pevent As PaintEventArgs)
            End Sub

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                Dim hs As PanelHeaderStyle = _owner.HeaderStyleOrDefault
                Dim g As Graphics = e.Graphics
                Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
                ' The glyph takes the darker of the header's two colours.
                Dim ink As Color = If(hs.BackColor.GetBrightness() < hs.FadeColor.GetBrightness(), hs.BackColor, hs.FadeColor)
                Using br As New SolidBrush(hs.ButtonColor)
                    g.FillRectangle(br, r)
                End Using
                Using pen As New Pen(ink)
                    g.DrawRectangle(pen, r)
                End Using
                Dim m As Integer = Math.Max(3, Width \ 4)
                Dim gr As New Rectangle(m, m, Width - 1 - 2 * m, Height - 1 - 2 * m)
                g.SmoothingMode = SmoothingMode.AntiAlias
                Using pen As New Pen(ink, 2)
                    Select Case _kind
                        Case HeaderButtonKind.Close
                            g.DrawLine(pen, gr.Left, gr.Top, gr.Right, gr.Bottom)
                            g.DrawLine(pen, gr.Left, gr.Bottom, gr.Right, gr.Top)
                        Case HeaderButtonKind.Minimize
                            g.DrawLine(pen, gr.Left, gr.Bottom, gr.Right, gr.Bottom)
                        Case HeaderButtonKind.Maximize
                            g.SmoothingMode = SmoothingMode.None
                            pen.Width = 1
                            g.DrawRectangle(pen, gr)
                            g.DrawLine(pen, gr.Left, gr.Top + 1, gr.Right, gr.Top + 1)
                    End Select
                End Using
            End Sub
        End Class

    End Class

End Namespace
