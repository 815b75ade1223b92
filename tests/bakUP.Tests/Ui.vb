Imports System.Net
Imports System.Reflection

' The tests share the program's folder, its settings and the dialogs of one thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's folder, its settings, a local update server that answers
''' Version, and Main_Frm started as the program starts it.
''' </summary>
Friend Module Ui
    ''' <summary>The program's folder for the tests, set into Dir_d: the test assembly's.</summary>
    Public ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) + "/"
    ''' <summary>Where the tests make the folders to back up.</summary>
    Public ReadOnly Work As String = Dir + "work/"
    Public ReadOnly Settings As bakUP.My.MySettings = bakUP.My.MySettings.Default
    Public Version As String = "15"
    Public ReadOnly UpdateUrl As String = StartServer()

    Private Function StartServer() As String
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        Dim listener As New HttpListener()
        listener.Prefixes.Add(url)
        listener.Start()
        Dim serve As New Threading.Thread(
            Sub()
                Do
                    Dim context = listener.GetContext()
                    Dim body = Text.Encoding.UTF8.GetBytes(Version)
                    context.Response.OutputStream.Write(body, 0, body.Length)
                    context.Response.Close()
                Loop
            End Sub) With {.IsBackground = True}
        serve.Start()
        Return url + "updt_bakup.html"
    End Function

    ''' <summary>Removes the lists, folders and logs an earlier test left beside the program.</summary>
    Public Sub Clean()
        For Each place In {Dir + "csvV2", Work}
            If Directory.Exists(place) Then Directory.Delete(place, True)
        Next
        For Each name In {"bakUP.log", "errorFile.log", "startcmd.bat"}
            File.Delete(Dir + name)
        Next
    End Sub

    Public Sub WriteCsv(name As String, ParamArray lines As String())
        Directory.CreateDirectory(Dir + "csvV2")
        File.WriteAllLines(Dir + "csvV2/" + name, lines)
    End Sub

    Public Function ReadFile(name As String) As String
        Return If(File.Exists(Dir + name), File.ReadAllText(Dir + name), "")
    End Function

    Public Function Folder(name As String) As String
        Directory.CreateDirectory(Work + name)
        Return Work + name
    End Function

    ''' <summary>A CSV line that backs source up to the folder bak, in format.</summary>
    Public Function Line(source As String, Optional format As String = "none") As String
        Return source + "#" + Work + "bak#none#none#none#none#none#" + format
    End Function

    ''' <summary>Shows a new Main_Frm, whose Load runs the update check against url.</summary>
    Public Function Open(Optional url As String = Nothing) As bakUP.Main_Frm
        Settings("updtOnlineFile") = If(url, UpdateUrl)
        Dim form As New bakUP.Main_Frm()
        GetType(bakUP.Main_Frm).GetField("Dir_d", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, Dir)
        form.Show()
        Pump()
        Return form
    End Function

    Public Sub Pump(Optional milliseconds As Integer = 400)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        PumpUntil(Function() Date.Now >= until)
    End Sub

    Public Sub PumpUntil(done As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(20)
        Do Until done() OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>The ListView that Load_Lst builds, or Nothing when no list is open.</summary>
    Public Function List(form As Form) As ListView
        Return form.Controls.OfType(Of ListView)().SingleOrDefault()
    End Function

    ''' <summary>Selects and focuses a row, as a click on it does.</summary>
    Public Sub Pick(form As Form, index As Integer)
        List(form).Items(index).Selected = True
        List(form).Items(index).Focused = True
    End Sub

    Public Function Rows(form As Form) As String()
        Return List(form).Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>Raises a protected event method, as the mouse does on a control.</summary>
    Public Sub Raise(target As Control, method As String)
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
    End Sub
End Module

''' <summary>
''' While it lives, answers each modal dialog of this thread: a message box with the next answer
''' (the last button when none is left, "No" or "OK"), a folder dialog with the next path. Seen
''' keeps the message texts in order.
''' </summary>
Friend Class Dialogs
    Implements IDisposable
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As Queue(Of String)
    Private WithEvents Ticker As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub New(ParamArray answers As String())
        Me.answers = New Queue(Of String)(answers)
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
            Dim type = dialog.GetType()
            Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
            Dim buttons = dialog.Controls.OfType(Of Button)().ToList()
            If type.Name = "MessageBoxForm" Then
                Seen.Add(type.GetField("msgbox_text", flags).GetValue(dialog))
                Dim text = If(answers.Count > 0, answers.Dequeue(), buttons.Last().Text)
                buttons.First(Function(b) b.Text = text).PerformClick()
            ElseIf type.Name = "DialogForm" Then
                Dim folder As FolderBrowserDialog = type.GetField("owner", flags).GetValue(dialog)
                folder.SelectedPath = answers.Dequeue()
                buttons.First(Function(b) b.Text = "OK").PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
