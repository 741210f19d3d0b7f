''' <summary>
''' Shared state of the program, read by every form, and its start.
''' </summary>
Module Generale

    ''' <summary>
    ''' "ENG" or "ITA", as frmOpzioni saves it.
    ''' </summary>
    Public Lang As String = GetSetting("PaperSaver.NET", "Config", "Lang", "ENG")
    ''' <summary>
    ''' An Inglese or an Italiano; the two share no base type, so their fields are read late bound.
    ''' </summary>
    Public Lingua As Object
    Public NomeStampante As String = GetSetting("PaperSaver.NET", "Config", "Printer", "")
    Public Stampante As New PrnCommand.CPrinter
    ''' <summary>
    ''' Job IDs keyed by CStr(ID): released to print, and cancelled but not yet gone.
    ''' </summary>
    Public DaStampare As New Collection
    Public DaEliminare As New Collection
    ''' <summary>
    ''' English names of the columns that PopolaListView fills, in its order.
    ''' </summary>
    Public arrColonne() As String = {"Document", "Job ID", "Machine Name", "Notify Name", "Pages Printed", _
        "Position", "Print Processor", "Priority", "Size", "Size Max", "Start Time", "Status Text", _
        "Submitted", "Total Pages", "Until Time", "User Name"}

    ''' <summary>
    ''' The first start of a copy with no licence begins its trial: Type "Demo" and the install date
    ''' in RegKey, which TradAPP turns into the days left.
    ''' </summary>
    Public Sub Main()
        If GetSetting("PaperSaver.NET", "Config", "Type", "") = "" Then
            SaveSetting("PaperSaver.NET", "Config", "Type", "Demo")
            SaveSetting("PaperSaver.NET", "Config", "RegKey", Keys.DemoEncrypt(Date.Today))
        End If
        Application.Run(New frmMain)
    End Sub

End Module
