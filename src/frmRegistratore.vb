Public Class frmRegistratore
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by frmMain when it hides itself to open this form; closing brings fMain back.
    ''' </summary>
    Friend MainAperto As Boolean
    Friend fMain As frmMain

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmRegistratore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.npRegistra.HeaderText = Lingua.s55
        Me.cmdRegistra.Text = Lingua.s55
        Me.lblProprietario.Text = Lingua.s49
        Me.lblCodice.Text = Lingua.s50
    End Sub

    Private Sub cmdRegistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegistra.Click
        ' Only a code that Keys derives from the owner's name is saved; anything else leaves the
        ' settings as they were.
        If Keys.CodiceValido(Me.txtProprietario.Text, Me.txtCodice.Text) = False Then
            MsgBox(Lingua.s56, MsgBoxStyle.Exclamation, Lingua.s55)
            Exit Sub
        End If
        SaveSetting("PaperSaver.NET", "Config", "Type", "Registered")
        SaveSetting("PaperSaver.NET", "Config", "Owner", Me.txtProprietario.Text.Trim)
        SaveSetting("PaperSaver.NET", "Config", "RegKey", Keys.Compatta(Me.txtCodice.Text))
        Me.Close()
    End Sub

    Private Sub frmRegistratore_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If MainAperto = True Then
            ' As the tray's Show, then the captions again so the header follows the new state.
            fMain.mnuRiprstina.PerformClick()
            Traduci.TradAPP(fMain)
        End If
    End Sub
End Class
