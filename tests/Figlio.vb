Imports System.Diagnostics

''' <summary>
''' The jobs that end the program (its End) run in a process of their own: this assembly started
''' again with mono, which starts the program with its own Sub Main and acts as its user.
''' </summary>
Module Figlio

    Public Sub Main(ByVal argomenti() As String)
        Select Case argomenti(0)
            Case "annulla"
                ' First start: OK on "Select a printer", Cancel in Options, OK on the last message.
                Rispondi(Scrivi(Premi("OK")), Opzioni(Sub(o) o.cbxStampanti.SelectedItem = Coda, "Cancel"), Scrivi(Premi("OK")))
            Case "chiudi"
                Quando(Sub(f)
                           f.Left = 120
                           f.Top = 80
                           f.Width = 900
                           f.Height = 450
                           f.lstJobs.Columns(0).Width = 150
                           f.chkStampaImmediatamente.Checked = True
                           SaveSetting("PaperSaver.NET", "Config", "RunMinimized", "1")
                           f.mnuChiudi.PerformClick()
                       End Sub)
            Case "stato"
                ' As Sub Main after the trial check; the form hidden at Load is in no OpenForms.
                Dim principale As New frmMain
                ' What a user sees: the X window of the form (its Handle under Mono) not on the
                ' screen, one column per saved one; after Show a job sent then is listed.
                Quando(Sub(f)
                           Console.WriteLine(String.Join(" ", f.Visible, Comando("xwininfo", "-id " & f.Handle.ToInt64()).Contains("IsViewable"), f.lstJobs.Columns.Count))
                           f.mnuRiprstina.PerformClick()
                           Console.WriteLine(String.Join(" ", f.Left, f.Top, f.Width, f.Height, f.lstJobs.Columns(0).Width, f.chkStampaImmediatamente.Checked))
                           f.chkStampaImmediatamente.Checked = False
                           Pompa(0.3)
                           Elencati(f, "Dopo")
                           f.Dispose()
                           Environment.Exit(0)
                       End Sub, principale)
                Application.Run(principale)
        End Select
        Generale.Main()
        Console.WriteLine("continua")
    End Sub

    Private Function Scrivi(ByVal passo As Func(Of Form, Boolean)) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim fatto As Boolean = passo(f)
                   Console.WriteLine(Messaggi(Messaggi.Count - 1))
                   Console.Out.Flush()
                   Return fatto
               End Function
    End Function

    ''' <summary>
    ''' Acts on the main window a second after its Load has run.
    ''' </summary>
    Private Sub Quando(ByVal azione As Action(Of frmMain), Optional ByVal principale As frmMain = Nothing)
        Dim tmr As New System.Windows.Forms.Timer
        tmr.Interval = 1000
        AddHandler tmr.Tick, Sub()
                                 Dim f As frmMain = If(principale, Aperto(Of frmMain)())
                                 If f Is Nothing Then Exit Sub
                                 tmr.Stop()
                                 azione(f)
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Runs this assembly in a new process with the given mode and gives back what it wrote.
    ''' </summary>
    Public Function Lancia(ByVal modo As String) As String
        Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PaperSaverNET.Tests.exe") & """ " & modo)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Using p As Process = Process.Start(psi)
            Dim testo As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(30000))
            Assert.Equal(0, p.ExitCode)
            Return testo
        End Using
    End Function

End Module

Public Class ProgrammaIntero

    <Fact> Public Sub PrimoAvvio_AnnullaChiudeIlProgramma()
        Azzera()
        Dim uscita As String = Lancia("annulla")
        Assert.Equal("Select a printer" & vbLf & "Shutdown application" & vbLf, uscita)
        Assert.Equal("", GetSetting("PaperSaver.NET", "Config", "Printer", ""))
    End Sub

    <Fact> Public Sub Chiudi_RiprendeSalvaEAlRiavvioRipristina()
        Azzera()
        SaveSetting("PaperSaver.NET", "Config", "Printer", Coda)
        SaveSetting("PaperSaver.NET", "Columns", "COLDocument", "1")
        Assert.Equal("", Lancia("chiudi"))
        Assert.False(CodaFerma())
        Assert.Equal("1", GetSetting("PaperSaver.NET", "Config", "PrintDirectly"))
        Assert.Equal("False False 1" & vbLf & "120 80 900 450 150 True" & vbLf, Lancia("stato"))
    End Sub

End Class
