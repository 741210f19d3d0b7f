' An About dialog that, when loaded, fills its labels with localized captions from Lingua and the
' running assembly's version. If the stored settings mark the program as registered, it also shows
' the saved owner and the registration key passed through SplittaInGruppi.
Imports System.Reflection

Public Class frmAbout
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

#End Region

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim current As System.Version = [Assembly].GetExecutingAssembly().GetName().Version
        lblVersione.Text = Lingua.s47 & current.ToString
        lblDiritti.Text = Lingua.s48
        ' Each setting falls back to an empty string, so a missing Type value takes the Else
        ' branch and leaves both labels showing only their captions.
        If GetSetting("PaperSaver.NET", "Config", "Type", "") = "Registered" Then
            lblLicensedTo.Text = Lingua.s49 & GetSetting("PaperSaver.NET", "Config", "Owner", "")
            lblCode.Text = Lingua.s50 & SplittaInGruppi(GetSetting("PaperSaver.NET", "Config", "RegKey", ""))
        Else
            lblLicensedTo.Text = Lingua.s49
            lblCode.Text = Lingua.s50
        End If

    End Sub
End Class
