Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports WindowsApplication6
Imports Xunit

' Drives the real Form1 as a user would; Start downloads through the stand-in in stubs/ (see README).
Public Class JobTests

    ''' <summary>
    ''' RunList rewrites this file before each Start, and the server zips it afresh on every
    ''' request, so each download carries the rows last written.
    ''' </summary>
    Private Shared ReadOnly ListFile As String = Path.GetTempFileName()

    ''' <summary>
    ''' Starts the list server and sets http_proxy before any test runs, so the program's download
    ''' goes to that server; the one-second sleep gives the listener time to start listening first.
    ''' </summary>
    Shared Sub New()
        ' Main loops on GetContext forever, so this thread never returns; being a background
        ' thread, it does not keep the test process alive, and port 8931 must match the proxy
        ' address set below.
        Dim server As New Thread(Sub() PoolListServer.Program.Main({"8931", ListFile}))
        server.IsBackground = True
        server.Start()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:8931/")
        Thread.Sleep(1000)
    End Sub

    <Fact>
    Public Sub Start_OpensTheMainWindowAndKeepsRunning()
        ' Runs the built program as its own mono process so its real startup runs; with
        ' UseShellExecute False the child inherits this process's http_proxy.
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", GetType(Form1).Assembly.Location) With {.UseShellExecute = False})
        ' Passing means the process is still alive after five seconds; it is killed rather than
        ' closed so the test never waits on its window.
        Thread.Sleep(5000)
        Assert.False(program.HasExited)
        program.Kill()
    End Sub

    <Fact>
    Public Sub SetDirectory_CancelChangesNothingAndOkSetsTheFolder()
        Dim form As Form1 = NewForm()
        Dim folder As String = NewFolder()
        ' Cancel must leave txtDir empty and btnStart disabled; only OK copies the chosen path
        ' into txtDir and enables Start.
        AnswerFolderBrowser(form, folder, "Cancel")
        Assert.Equal("", Find(form, "txtDir").Text)
        Assert.False(Find(form, "btnStart").Enabled)
        AnswerFolderBrowser(form, folder, "OK")
        Assert.Equal(folder, Find(form, "txtDir").Text)
        Assert.True(Find(form, "btnStart").Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub Start_SortsEveryRowIntoItsCsvFileAndCleansUp()
        ' Three thousand seven-character .org names on one later date make one large file;
        ' zero-padding keeps their written order, which the org assertion compares line by line.
        Dim fillers = Enumerable.Range(1, 3000).Select(Function(i) "n" & i.ToString("000000") & ".org,12/19/2026 12:00:00 AM")
        ' The third row differs from the first only by quote marks, yet the 3-character file must
        ' still hold a single abc line.
        Dim rows = {"abc.com,12/17/2026 12:00:00 AM", "longer.com,12/17/2026 12:00:00 AM", """ab""c.com,12/17/2026 12:00:00 AM",
                    "hello.net,12/18/2026 12:00:00 AM", "examples.net,12/18/2026 12:00:00 AM"}.Concat(fillers).ToArray()
        Dim form As Form1 = NewForm()
        Dim folder As String = RunList(form, rows)

        ' The count covers every input row, including the quoted one that adds no line of its own.
        Assert.Equal(rows.Length & " Domains Processed", Status(form))
        ' Names of 3 and 5 characters get a prefixed file, while 6, 7 and 8 characters go by
        ' extension and date alone; ordinal sorting puts digits before letters, and no other file
        ' may remain in the folder.
        Assert.Equal({"3_chars-com-12-17-2026.csv", "5_chars-net-12-18-2026.csv", "com-12-17-2026.csv", "net-12-18-2026.csv", "org-12-19-2026.csv"},
                     Directory.GetFiles(folder).Select(AddressOf Path.GetFileName).OrderBy(Function(name) name, StringComparer.Ordinal))
        Assert.Equal({"abc,com,3,12/17/2026"}, File.ReadAllLines(Path.Combine(folder, "3_chars-com-12-17-2026.csv")))
        Assert.Equal({"hello,net,5,12/18/2026"}, File.ReadAllLines(Path.Combine(folder, "5_chars-net-12-18-2026.csv")))
        Assert.Equal({"longer,com,6,12/17/2026"}, File.ReadAllLines(Path.Combine(folder, "com-12-17-2026.csv")))
        Assert.Equal({"examples,net,8,12/18/2026"}, File.ReadAllLines(Path.Combine(folder, "net-12-18-2026.csv")))
        ' Each filler becomes name, extension, length 7 and the date without its time.
        Assert.Equal(fillers.Select(Function(row) row.Replace(".org,", ",org,7,").Replace(" 12:00:00 AM", "")),
                     File.ReadAllLines(Path.Combine(folder, "org-12-19-2026.csv")))
        form.Close()
    End Sub

    <Fact>
    Public Sub Cancel_StopsProcessingAndCleansUp()
        ' Fifty thousand rows keep the run going long enough to cancel once the status shows
        ' progress text containing " of ".
        Dim rows = Enumerable.Range(1, 50000).Select(Function(i) "n" & i.ToString("000000") & ".com,12/17/2026 12:00:00 AM").ToArray()
        Dim form As Form1 = NewForm()
        Dim folder As String = RunList(form, rows, Sub()
                                                       PumpUntil(Function() Status(form).Contains(" of "))
                                                       Find(form, "btnCancel").PerformClick()
                                                   End Sub)

        Assert.Equal("Canceled By User", Status(form))
        Assert.Equal({Path.Combine(folder, "com-12-17-2026.csv")}, Directory.GetFiles(folder))
        ' At least one row but not all of them shows the work stopped part way, and the single
        ' file left shows no other output remains.
        Assert.InRange(File.ReadAllLines(Path.Combine(folder, "com-12-17-2026.csv")).Length, 1, rows.Length - 1)
        form.Close()
    End Sub

    <Fact>
    Public Sub Start_ShowsErrorAndCleansUpWhenARowHasNoDate()
        Dim form As Form1 = NewForm()
        Dim shown As String = Nothing
        ' The second row has no date field; the error box is modal, so it is answered from a timer
        ' started before PumpUntil begins pumping.
        Dim folder As String = RunList(form, {"abc.com,12/17/2026 12:00:00 AM", "nodate.com"},
                                       Sub() AnswerDialog(Sub(box)
                                                              shown = box.GetType().Name
                                                              box.Close()
                                                          End Sub))

        ' Only the first row's file may remain after the error.
        Assert.Equal("MessageBoxForm", shown)
        Assert.Equal({Path.Combine(folder, "3_chars-com-12-17-2026.csv")}, Directory.GetFiles(folder))
        form.Close()
    End Sub

    <Fact>
    Public Sub About_OpensWithItsTextAndVersion()
        Dim form As Form1 = NewForm()
        Find(form, "btnAbout").PerformClick()
        ' btnAbout does not hand back the form it opens, so it is looked up by name among the open
        ' forms.
        Dim about As Form = Application.OpenForms("frmAbout")

        Assert.Contains("deleting domain names", Find(about, "RichTextBox1").Text)
        Assert.Equal("Version 0.0.5", Find(about, "Label1").Text)
        about.Close()
        form.Close()
    End Sub

    Private Shared Function NewForm() As Form1
        ' Installs a Windows Forms context on the test thread so that work posted back to it runs
        ' when PumpUntil calls DoEvents here.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    Private Shared Function NewFolder() As String
        ' A new GUID-named folder starts empty, so the file-list assertions see only this run's
        ' output.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
    End Function

    ' Sets the folder through the real dialog, then CSV, then Start; returns the folder once the buttons are back.
    Private Shared Function RunList(form As Form1, rows As String(), Optional whileRunning As Action = Nothing) As String
        File.WriteAllLines(ListFile, rows)
        Dim folder As String = NewFolder()
        AnswerFolderBrowser(form, folder, "OK")
        Find(form, "rdoCSV").Checked = True
        Find(form, "btnStart").PerformClick()
        ' whileRunning runs after the click returns; the enabled btnStart is then taken as the
        ' sign that the run has ended.
        whileRunning?.Invoke()
        PumpUntil(Function() Find(form, "btnStart").Enabled)
        Return folder
    End Function

    Private Shared Sub AnswerFolderBrowser(form As Form1, folder As String, button As String)
        ' Reads the private dialog field by reflection so SelectedPath can be preset before
        ' btnSetDir shows the dialog.
        Dim browser = DirectCast(GetType(Form1).GetField("_fldBrowser", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), FolderBrowserDialog)
        browser.SelectedPath = folder
        ' The timer is armed before the click because showing the dialog blocks until it closes;
        ' the tick then presses the button with the given text.
        AnswerDialog(Sub(dialog) dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = button).PerformClick())
        Find(form, "btnSetDir").PerformClick()
    End Sub

    ' Answers the next modal dialog from a timer tick, as the dialog's own message loop runs it.
    Private Shared Sub AnswerDialog(answer As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' Modal tells the dialog apart from the main form; while none
                                   ' is open, the timer keeps ticking every 200 ms.
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(open) open.Modal)
                                   If dialog IsNot Nothing Then
                                       ' Stopping first makes one timer answer exactly one dialog,
                                       ' even while that dialog is closing.
                                       timer.Stop()
                                       answer(dialog)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    Private Shared Sub PumpUntil(done As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(120)
        ' DoEvents lets the form handle its messages on this thread; after 120 seconds the loop
        ' gives up and the assert fails.
        While Not done() AndAlso Date.Now < deadline
            Application.DoEvents()
            Thread.Sleep(5)
        End While
        Assert.True(done())
    End Sub

    ' Late bound, as the controls are Friend to the program.
    Private Shared Function Find(form As Form, name As String) As Object
        ' Searches nested containers too, and Single throws unless exactly one control has that
        ' name.
        Return form.Controls.Find(name, True).Single()
    End Function

    Private Shared Function Status(form As Form1) As String
        Return Find(form, "StatusStrip1").Items("tsStatus").Text
    End Function
End Class
