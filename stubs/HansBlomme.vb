' Stand-in for the notify icon library (namespace HansBlomme.Windows.Forms), which no package
' registry serves. Only what the program's designer files and code set or call is here: a
' component that hands each member on to a wrapped System.Windows.Forms.NotifyIcon.
Imports System.ComponentModel

Namespace HansBlomme.Windows.Forms

    ''' <summary>A tray icon with a context menu, a tooltip text and balloon tips.</summary>
    Public Class NotifyIcon
        Inherits Component

        ''' <summary>The framework refuses a tooltip text of this many characters or more.</summary>
        Private Const TextLimit As Integer = 64

        Public Enum EBalloonIcon
            None
            Info
            Warning
            [Error]
        End Enum

        Private ReadOnly _inner As New System.Windows.Forms.NotifyIcon()
        Private _text As String = ""

        Public Event DoubleClick As EventHandler

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
            AddHandler _inner.DoubleClick, AddressOf Inner_DoubleClick
            ' Disposed only through this component: Mono's finalizer of a tray icon left at the
            ' program's End fails on the closed display connection.
            GC.SuppressFinalize(_inner)
        End Sub

        Public Property ContextMenu As ContextMenu
            Get
                Return _inner.ContextMenu
            End Get
            Set(value As ContextMenu)
                _inner.ContextMenu = value
            End Set
        End Property

        Public Property Icon As Icon
            Get
                Return _inner.Icon
            End Get
            Set(value As Icon)
                _inner.Icon = value
            End Set
        End Property

        ''' <summary>The tooltip text; the tray gets its first 63 characters, all the framework takes.</summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                _inner.Text = If(_text.Length >= TextLimit, _text.Substring(0, TextLimit - 1), _text)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _inner.Visible
            End Get
            Set(value As Boolean)
                _inner.Visible = value
            End Set
        End Property

        ''' <summary>Shows a balloon tip over the tray icon for timeout milliseconds.</summary>
        Public Sub ShowBalloon(icon As EBalloonIcon, text As String, title As String, timeout As Integer)
            ' The framework refuses an empty tip text and a negative timeout.
            If String.IsNullOrEmpty(text) Then Return
            Dim tipIcon As ToolTipIcon
            Select Case icon
                Case EBalloonIcon.Info : tipIcon = ToolTipIcon.Info
                Case EBalloonIcon.Warning : tipIcon = ToolTipIcon.Warning
                Case EBalloonIcon.Error : tipIcon = ToolTipIcon.Error
                Case Else : tipIcon = ToolTipIcon.None
            End Select
            _inner.ShowBalloonTip(Math.Max(0, timeout), If(title, ""), text, tipIcon)
        End Sub

        Private Sub Inner_DoubleClick(sender As Object, e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                RemoveHandler _inner.DoubleClick, AddressOf Inner_DoubleClick
                _inner.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
