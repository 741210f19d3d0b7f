' Stand-in for the PrnCommand library (job and printer control of the print spooler).
' It offers the members the program uses and hands the work on to CUPS: each call sends
' one IPP request through libcups (libcups.so.2) to the local CUPS server.
Imports System.Runtime.InteropServices

Namespace PrnCommand

    ''' <summary>A CUPS queue: its state, its jobs, pause and resume.</summary>
    Public Class CPrinter

        ''' <summary>The CUPS queue name; "" means no queue chosen yet.</summary>
        Public Property DeviceName As String = ""

        ''' <summary>The queue's not-finished jobs, read fresh from CUPS on each call.</summary>
        Public ReadOnly Property Jobs As CPrinterJobs
            Get
                Return New CPrinterJobs(DeviceName)
            End Get
        End Property

        ''' <summary>"Ready", "Printing" or "Paused" from the queue's printer-state; "" with no queue.</summary>
        Public ReadOnly Property StatusText As String
            Get
                If String.IsNullOrEmpty(DeviceName) Then Return ""
                Select Case Cups.Int(GetAttributes("printer-state"), "printer-state")
                    Case 3 : Return "Ready"
                    Case 4 : Return "Printing"
                    Case 5 : Return "Paused"
                    Case Else : Return ""
                End Select
            End Get
        End Property

        ''' <summary>Stops the queue (IPP Pause-Printer); with no queue chosen yet, nothing.</summary>
        Public Sub ControlPause()
            If DeviceName = "" Then Exit Sub
            Cups.Send(Cups.NewRequest(Cups.PausePrinter, "printer-uri", PrinterUri()), "/admin/")
        End Sub

        ''' <summary>Starts the queue again (IPP Resume-Printer).</summary>
        Public Sub ControlResume()
            If DeviceName = "" Then Exit Sub
            Cups.Send(Cups.NewRequest(Cups.ResumePrinter, "printer-uri", PrinterUri()), "/admin/")
        End Sub

        ''' <summary>Plain stand-in for the printer-properties dialog: a message box with what CUPS reports.</summary>
        Public Sub ShowPropertiesDialog(ByVal x As Integer)
            Try
                Dim p = GetAttributes("all")
                Dim state As String
                Select Case Cups.Int(p, "printer-state")
                    Case 3 : state = "idle"
                    Case 4 : state = "processing"
                    Case 5 : state = "stopped"
                    Case Else : state = ""
                End Select
                MsgBox("Name: " & Cups.Str(p, "printer-name") & vbCrLf &
                       "State: " & state & vbCrLf &
                       "Device URI: " & Cups.Str(p, "device-uri") & vbCrLf &
                       "Description: " & Cups.Str(p, "printer-info"),
                       MsgBoxStyle.Information, DeviceName)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, DeviceName)
            End Try
        End Sub

        Private Function PrinterUri() As String
            Return "ipp://localhost/printers/" & DeviceName
        End Function

        ''' <summary>Get-Printer-Attributes for this queue; one requested attribute (or "all").</summary>
        Private Function GetAttributes(ByVal requested As String) As Dictionary(Of String, Object)
            Dim request = Cups.NewRequest(Cups.GetPrinterAttributes, "printer-uri", PrinterUri())
            Cups.ippAddString(request, Cups.TagOperation, Cups.TagKeyword, "requested-attributes", Nothing, requested)
            Dim groups = Cups.Send(request, "/")
            Return If(groups.Count > 0, groups(0), New Dictionary(Of String, Object))
        End Function
    End Class

    ''' <summary>The not-finished jobs of one queue, in CUPS order, and job control.</summary>
    Public Class CPrinterJobs
        Implements IEnumerable(Of CPrinterJobInfo)

        ' Read from CUPS on first use, so that a control call alone sends no Get-Jobs.
        Private ReadOnly _printerUri As String
        Private _jobs As List(Of CPrinterJobInfo)

        ''' <summary>The jobs of one queue; none when the name is empty.</summary>
        Public Sub New(ByVal printerName As String)
            If Not String.IsNullOrEmpty(printerName) Then _printerUri = "ipp://localhost/printers/" & printerName
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Elenco().Count
            End Get
        End Property

        ''' <summary>Holds the job (IPP Hold-Job).</summary>
        Public Sub ControlPause(ByVal id As Integer)
            Control(Cups.HoldJob, id)
        End Sub

        ''' <summary>Releases a held job (IPP Release-Job).</summary>
        Public Sub ControlResume(ByVal id As Integer)
            Control(Cups.ReleaseJob, id)
        End Sub

        ''' <summary>Cancels the job (IPP Cancel-Job).</summary>
        Public Sub ControlCancel(ByVal id As Integer)
            Control(Cups.CancelJob, id)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of CPrinterJobInfo) Implements IEnumerable(Of CPrinterJobInfo).GetEnumerator
            Return Elenco().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Private Shared Sub Control(ByVal op As Integer, ByVal id As Integer)
            ' CUPS job ids are unique on the machine, so the job URI needs no queue name.
            Try
                Cups.Send(Cups.NewRequest(op, "job-uri", "ipp://localhost/jobs/" & id), "/jobs/")
            Catch ex As Exception When op = Cups.ReleaseJob AndAlso Cups.cupsLastError() = Cups.NotPossible
                ' CUPS refuses to release a job that is not held; the spooler's resume of a job
                ' that is not paused is no error, so neither is this.
            End Try
        End Sub

        Private Function Elenco() As List(Of CPrinterJobInfo)
            If _jobs IsNot Nothing Then Return _jobs
            Dim lista As New List(Of CPrinterJobInfo)
            If _printerUri Is Nothing Then
                _jobs = lista
                Return _jobs
            End If
            Dim request = Cups.NewRequest(Cups.GetJobs, "printer-uri", _printerUri)
            Cups.ippAddString(request, Cups.TagOperation, Cups.TagKeyword, "which-jobs", Nothing, "not-completed")
            Cups.ippAddString(request, Cups.TagOperation, Cups.TagKeyword, "requested-attributes", Nothing, "all")
            ' Position counts in the order CUPS returns the queue's jobs.
            Dim position As Integer = 0
            For Each job In Cups.Send(request, "/")
                position += 1
                lista.Add(New CPrinterJobInfo(job, position))
            Next
            _jobs = lista
            Return _jobs
        End Function
    End Class

    ''' <summary>One job as CUPS reports it; fields CUPS has nothing like are 0 or "".</summary>
    Public Class CPrinterJobInfo
        Public ReadOnly Property JobId As Integer
        Public ReadOnly Property Document As String
        Public ReadOnly Property UserName As String
        Public ReadOnly Property MachineName As String
        Public ReadOnly Property NotifyName As String = ""
        Public ReadOnly Property PrintProcessor As String = ""
        Public ReadOnly Property StatusText As String
        Public ReadOnly Property Submitted As Date
        Public ReadOnly Property IsPaused As Boolean
        Public ReadOnly Property PagesPrinted As Integer
        Public ReadOnly Property Position As Integer
        Public ReadOnly Property Priority As Integer
        Public ReadOnly Property Size As Integer
        Public ReadOnly Property SizeMax As Integer
        Public ReadOnly Property StartTime As Integer
        Public ReadOnly Property TotalPages As Integer
        Public ReadOnly Property UntilTime As Integer

        Friend Sub New(ByVal job As Dictionary(Of String, Object), ByVal position As Integer)
            Me.Position = position
            JobId = Cups.Int(job, "job-id")
            Document = Cups.Str(job, "job-name")
            UserName = Cups.Str(job, "job-originating-user-name")
            MachineName = Cups.Str(job, "job-originating-host-name")
            Size = Cups.Int(job, "job-k-octets") * 1024
            Priority = Cups.Int(job, "job-priority")
            PagesPrinted = Cups.Int(job, "job-impressions-completed")
            TotalPages = Cups.Int(job, "job-impressions")
            Submitted = DateTimeOffset.FromUnixTimeSeconds(Cups.Int(job, "time-at-creation")).LocalDateTime
            Select Case Cups.Int(job, "job-state")
                Case 4 ' pending-held
                    IsPaused = True
                    StatusText = "Paused"
                Case 5 ' processing
                    StatusText = If(Cups.Str(job, "job-state-reasons").Contains("processing-to-stop-point"),
                                    "Deleting...", "Printing...")
                Case 6, 8 ' stopped, aborted
                    StatusText = "Error"
                Case Else ' pending
                    StatusText = ""
            End Select
        End Sub
    End Class

    ''' <summary>The libcups calls and one helper that sends an IPP request.</summary>
    Friend NotInheritable Class Cups
        Private Const LibCups As String = "libcups.so.2"

        Friend Const CancelJob As Integer = &H8
        Friend Const GetJobs As Integer = &HA
        Friend Const GetPrinterAttributes As Integer = &HB
        Friend Const HoldJob As Integer = &HC
        Friend Const ReleaseJob As Integer = &HD
        Friend Const PausePrinter As Integer = &H10
        Friend Const ResumePrinter As Integer = &H11

        Friend Const NotPossible As Integer = &H404 ' client-error-not-possible

        Friend Const TagOperation As Integer = &H1
        Friend Const TagJob As Integer = &H2
        Friend Const TagPrinter As Integer = &H4
        Friend Const TagInteger As Integer = &H21
        Friend Const TagBoolean As Integer = &H22
        Friend Const TagEnum As Integer = &H23
        Friend Const TagKeyword As Integer = &H44
        Friend Const TagUri As Integer = &H45
        Friend Const TagName As Integer = &H42

        <DllImport(LibCups)> Friend Shared Function ippNewRequest(ByVal op As Integer) As IntPtr
        End Function
        <DllImport(LibCups)> Friend Shared Function ippAddString(ByVal ipp As IntPtr, ByVal group As Integer, ByVal valueTag As Integer,
                                                               ByVal name As String, ByVal language As String, ByVal value As String) As IntPtr
        End Function
        <DllImport(LibCups)> Private Shared Function cupsUser() As IntPtr
        End Function
        <DllImport(LibCups)> Private Shared Function cupsDoRequest(ByVal http As IntPtr, ByVal request As IntPtr, ByVal resource As String) As IntPtr
        End Function
        <DllImport(LibCups)> Friend Shared Function cupsLastError() As Integer
        End Function
        <DllImport(LibCups)> Private Shared Function cupsLastErrorString() As IntPtr
        End Function
        <DllImport(LibCups)> Private Shared Function ippFirstAttribute(ByVal ipp As IntPtr) As IntPtr
        End Function
        <DllImport(LibCups)> Private Shared Function ippNextAttribute(ByVal ipp As IntPtr) As IntPtr
        End Function
        <DllImport(LibCups)> Private Shared Function ippGetName(ByVal attr As IntPtr) As IntPtr
        End Function
        <DllImport(LibCups)> Private Shared Function ippGetGroupTag(ByVal attr As IntPtr) As Integer
        End Function
        <DllImport(LibCups)> Private Shared Function ippGetValueTag(ByVal attr As IntPtr) As Integer
        End Function
        <DllImport(LibCups)> Private Shared Function ippGetCount(ByVal attr As IntPtr) As Integer
        End Function
        <DllImport(LibCups)> Private Shared Function ippGetInteger(ByVal attr As IntPtr, ByVal element As Integer) As Integer
        End Function
        <DllImport(LibCups)> Private Shared Function ippGetString(ByVal attr As IntPtr, ByVal element As Integer, ByVal language As IntPtr) As IntPtr
        End Function
        <DllImport(LibCups)> Private Shared Sub ippDelete(ByVal ipp As IntPtr)
        End Sub

        ''' <summary>A new request with its target URI and requesting-user-name.</summary>
        Friend Shared Function NewRequest(ByVal op As Integer, ByVal uriName As String, ByVal uri As String) As IntPtr
            Dim request = ippNewRequest(op)
            ippAddString(request, TagOperation, TagUri, uriName, Nothing, uri)
            ippAddString(request, TagOperation, TagName, "requesting-user-name", Nothing, Marshal.PtrToStringAnsi(cupsUser()))
            Return request
        End Function

        ''' <summary>
        ''' Sends the request (libcups frees it) and returns the response's job or printer groups,
        ''' one dictionary each: name to first value as Integer or String (several string values
        ''' joined with ","). Throws with the CUPS error text when the request fails.
        ''' </summary>
        Friend Shared Function Send(ByVal request As IntPtr, ByVal resource As String) As List(Of Dictionary(Of String, Object))
            Dim response = cupsDoRequest(IntPtr.Zero, request, resource)
            If response = IntPtr.Zero OrElse cupsLastError() > &HFF Then
                Dim message = Marshal.PtrToStringAnsi(cupsLastErrorString())
                If response <> IntPtr.Zero Then ippDelete(response)
                Throw New Exception(message)
            End If
            Dim groups As New List(Of Dictionary(Of String, Object))
            Dim current As Dictionary(Of String, Object) = Nothing
            Dim attr = ippFirstAttribute(response)
            While attr <> IntPtr.Zero
                Dim name = Marshal.PtrToStringAnsi(ippGetName(attr))
                Dim group = ippGetGroupTag(attr)
                If name Is Nothing OrElse (group <> TagJob AndAlso group <> TagPrinter) Then
                    current = Nothing ' group separator or operation attributes
                Else
                    If current Is Nothing Then
                        current = New Dictionary(Of String, Object)
                        groups.Add(current)
                    End If
                    Select Case ippGetValueTag(attr)
                        Case TagInteger, TagBoolean, TagEnum
                            current(name) = ippGetInteger(attr, 0)
                        Case &H30 To &H4F ' octetString, text, name, keyword, uri and the like
                            Dim values As New List(Of String)
                            For i As Integer = 0 To ippGetCount(attr) - 1
                                values.Add(Marshal.PtrToStringAnsi(ippGetString(attr, i, IntPtr.Zero)))
                            Next
                            current(name) = String.Join(",", values)
                    End Select
                End If
                attr = ippNextAttribute(response)
            End While
            ippDelete(response)
            Return groups
        End Function

        ''' <summary>An integer attribute, or 0 when CUPS did not send it.</summary>
        Friend Shared Function Int(ByVal group As Dictionary(Of String, Object), ByVal name As String) As Integer
            Dim v As Object = Nothing
            Return If(group.TryGetValue(name, v) AndAlso TypeOf v Is Integer, CInt(v), 0)
        End Function

        ''' <summary>A string attribute, or "" when CUPS did not send it.</summary>
        Friend Shared Function Str(ByVal group As Dictionary(Of String, Object), ByVal name As String) As String
            Dim v As Object = Nothing
            Return If(group.TryGetValue(name, v) AndAlso TypeOf v Is String, CStr(v), "")
        End Function
    End Class

End Namespace
