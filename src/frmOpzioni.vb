''' <summary>
''' Loads the saved options (monitored printer, job-deletion timing, minimized start, language and
''' visible columns) from the per-user settings store and the machine Run key. On OK it validates
''' them, writes them back and rebuilds the main form's job list columns. The main form's view timer
''' is stopped on load and restarted on close, and the list is then repopulated, so frmMain must be
''' set before the form is shown. Changing printer while the current one holds jobs asks for
''' confirmation and resumes the printer and its paused jobs first.
''' </summary>
Public Class frmOpzioni
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Load and Closing both dereference this, so it must be assigned before the dialog opens.
    ''' </summary>
    Friend frmMain As frmMain

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    Private Sub frmOpzioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblStampanteMonitorare.Text = Generale.Lingua.s15
        Me.lblTimerDeleteJobs.Text = Generale.Lingua.s16
        Me.lblLanciaAvvio.Text = Generale.Lingua.s19
        Me.lblLingue.Text = Generale.Lingua.s21
        Me.lblColonne.Text = Generale.Lingua.s22
        Me.cmdAnnulla.Text = Generale.Lingua.s23
        Me.cmdOK.Text = "OK"
        Me.cbxLingue.Items.Item(0) = Generale.Lingua.s24
        Me.cbxLingue.Items.Item(1) = Generale.Lingua.s25
        Me.lblMinuti.Text = Generale.Lingua.s18
        Me.npOpzioni.FooterText = Generale.Lingua.s26
        Me.npOpzioni.HeaderText = Generale.Lingua.s5
        Me.lblLanciaRidotto.Text = Generale.Lingua.s20

        ' The refresh timer stays stopped while options are edited; the Closing handler restarts
        ' it whether OK or Cancel closed the form.
        Me.frmMain.tmrView.Stop()

        Dim s As String
        Dim STP As String = GetSetting("PaperSaver.NET", "Config", "Printer", "")
        ' Each printer is selected as it is added if it matches the saved name, so a saved printer
        ' that is no longer installed leaves nothing selected.
        For Each s In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            Me.cbxStampanti.Items.Add(s)
            If s = STP Then
                Me.cbxStampanti.SelectedItem = Me.cbxStampanti.Items(Me.cbxStampanti.Items.Count - 1)
            End If
        Next

        Me.nudEliminaDopo.Text = GetSetting("PaperSaver.NET", "Config", "Timing", 0)

        If GetSetting("PaperSaver.NET", "Config", "RunMinimized", 0) = 1 Then
            Me.chkLanciaRidotto.Checked = True
        End If

        ' Any stored value other than "ITA", including the "ENG" default, selects index 0.
        If GetSetting("PaperSaver.NET", "Config", "Lang", "ENG") = "ITA" Then
            Me.cbxLingue.SelectedIndex = 1
        Else
            Me.cbxLingue.SelectedIndex = 0
        End If


        Dim subKey As Microsoft.Win32.RegistryKey
        Dim retValue As String

        ' Start-with-Windows is read from the machine-wide Run key; a missing value returns the ""
        ' default and leaves the box unchecked.
        subKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)

        retValue = subKey.GetValue("PaperSaver.NET", "") '=="" se non esiste
        subKey.Close()

        If retValue <> "" Then
            Me.chkLanciaAvvio.Checked = True
        End If

        Me.chklColonne.Items.Clear()

        Dim st As String
        ' Names are shown translated, and each checked state comes from its saved COL flag.
        For Each st In Generale.arrColonne
            Me.chklColonne.Items.Add(Traduci.Trad(st, Generale.Lang), Me.CheckColonna(Traduci.Trad(st, Generale.Lang)))
        Next

    End Sub

    ''' <summary>
    ''' Returns True only when the stored flag equals 1; otherwise it falls through and returns the
    ''' Boolean default, False.
    ''' </summary>
    Public Function CheckColonna(ByVal Colonna As String) As Boolean
        If GetSetting("PaperSaver.NET", "Columns", "COL" & Traduci.Trad(Colonna, Generale.Lang), 0) = 1 Then Return True
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If Me.cbxStampanti.Text = "" Then
            MsgBox(Generale.Lingua.s27, MsgBoxStyle.Exclamation, Generale.Lingua.s5)
            Exit Sub
        End If
        If Me.nudEliminaDopo.Text = "" Then
            MsgBox(Generale.Lingua.s28, MsgBoxStyle.Exclamation, Generale.Lingua.s5)
            Exit Sub
        End If
        If Me.chklColonne.CheckedItems.Count = 0 Then
            MsgBox(Generale.Lingua.s29, MsgBoxStyle.Exclamation, Generale.Lingua.s5)
            Exit Sub
        End If
        ' Only a printer change while jobs remain prompts: No aborts the whole save, Yes resumes
        ' the printer and then each paused job before the name is switched.
        If Generale.NomeStampante <> Me.cbxStampanti.Text Then
            If Generale.Stampante.Jobs.Count > 0 Then
                If MsgBox(Generale.Lingua.s30, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "PaperSaver.NET") = MsgBoxResult.No Then
                    Exit Sub
                Else
                    Generale.Stampante.ControlResume()
                    Dim cpji As PrnCommand.CPrinterJobInfo
                    For Each cpji In Generale.Stampante.Jobs
                        If cpji.IsPaused = True Then
                            Generale.Stampante.Jobs.ControlResume(cpji.JobId)
                            System.GC.ReRegisterForFinalize(cpji)
                        End If
                    Next
                End If
            End If
        End If

        SaveSetting("PaperSaver.NET", "Config", "Printer", Me.cbxStampanti.Text)
        Generale.NomeStampante = Me.cbxStampanti.Text
        Me.frmMain.lblNomeStampante.Text = Generale.NomeStampante
        Generale.Stampante.DeviceName = Generale.NomeStampante
        SaveSetting("PaperSaver.NET", "Config", "Timing", Me.nudEliminaDopo.Text)
        ' CShort converts the non-empty text checked above; a value outside the Short range would
        ' throw here.
        Me.frmMain.Timing = CShort(Me.nudEliminaDopo.Text)

        If Me.chkLanciaAvvio.Checked Then
            Dim subKey As Microsoft.Win32.RegistryKey

            ' Opening the Run key for writing under LocalMachine needs write access to that key.
            subKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            subKey.SetValue("PaperSaver.NET", Application.ExecutablePath)
            subKey.Close()

        Else
            Dim subKey As Microsoft.Win32.RegistryKey

            subKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' DeleteValue throws when the value is absent, and the empty Catch ignores that case.
            Try
                subKey.DeleteValue("PaperSaver.NET")
            Catch ex As Exception
            End Try
            subKey.Close()
        End If

        If Me.chkLanciaRidotto.Checked Then
            SaveSetting("PaperSaver.NET", "Config", "RunMinimized", 1)
        Else
            SaveSetting("PaperSaver.NET", "Config", "RunMinimized", 0)
        End If

        Select Case Me.cbxLingue.SelectedIndex
            Case 0
                SaveSetting("PaperSaver.NET", "Config", "Lang", "ENG")
                Generale.Lang = "ENG"
                Generale.Lingua = New Inglese
            Case 1
                SaveSetting("PaperSaver.NET", "Config", "Lang", "ITA")
                Generale.Lang = "ITA"
                Generale.Lingua = New Italiano
        End Select

        ' Clearing the whole section drops keys for names no longer listed; DeleteSetting throws
        ' if the section is missing, hence the empty Catch.
        Try
            DeleteSetting("PaperSaver.NET", "Columns")
        Catch ex As Exception
        End Try

        Dim Col As String
        ' Every listed column is first stored as 0; the loop below overwrites the checked ones
        ' with 1 and adds them to the list view in checked order.
        For Each Col In Me.chklColonne.Items
            SaveSetting("PaperSaver.NET", "Columns", "COL" & Traduci.Trad(Col, Generale.Lang), 0)
        Next

        Me.frmMain.lstJobs.Columns.Clear()

        Dim ColChecked As String
        For Each ColChecked In Me.chklColonne.CheckedItems
            SaveSetting("PaperSaver.NET", "Columns", "COL" & Traduci.Trad(ColChecked, Generale.Lang), 1)
            Me.frmMain.lstJobs.Columns.Add(Traduci.Trad(ColChecked, Generale.Lang), 60, HorizontalAlignment.Left)
        Next

        Dim cw As ColumnHeader
        For Each cw In Me.frmMain.lstJobs.Columns
            ' Width is split evenly after a 25-pixel allowance: a 625-wide list with 3 columns
            ' gives Int(600 / 3) = 200 each. Count is never zero here because OK requires at least
            ' one checked column.
            cw.Width = Int((Me.frmMain.lstJobs.Width - 25) / Me.frmMain.lstJobs.Columns.Count)
        Next

        Me.frmMain.lstJobs.Items.Clear()

        ' Re-applies the texts of the main form after Lingua may have been replaced above.
        Traduci.TradAPP(Me.frmMain)

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after both OK and Cancel, restarting the timer and refilling the list that OK emptied.
    ''' </summary>
    Private Sub frmOpzioni_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.frmMain.tmrView.Start()
        Me.frmMain.PopolaListView()
    End Sub
End Class
