' Shared test helpers: one UI thread for the tests (the program's default form instances live per thread),
' a per-run data folder holding the start's download stand-ins, an answerer for modal dialogs, and PDF helpers.
Imports System.Collections.Concurrent
Imports System.Diagnostics
Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Harness
    Private Work As BlockingCollection(Of Action), UiThread As Thread, Prepared As Boolean
    ''' <summary>Seconds a test may take on the UI thread (each takes a few) before it counts as hanging.</summary>
    Private Const Limit As Integer = 60
    Private ReadOnly Answers As New Queue(Of Func(Of Form, Boolean))
    Private LastAnswered, Candidate As Form
    Private AnsweredAt As Date, Streak As Integer, Pending As Boolean
    ''' <summary>Texts of the dialogs closed without a queued answer, for failure messages.</summary>
    Public ReadOnly Seen As New List(Of String)
    ''' <summary>Exceptions the program's event handlers raised (WinForms reports them instead of throwing).</summary>
    Public ReadOnly Raised As New List(Of Exception)
    Public ReadOnly DataHome As String = Path.Combine(Path.GetTempPath(), "imz-tests-" & Process.GetCurrentProcess().Id)
    Private Const Bound As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>Runs body on the UI thread and rethrows what it throws. A body still running after Limit seconds
    ''' fails its test and its thread is given up (aborted); the next test gets a fresh UI thread with fresh forms.</summary>
    Public Sub Run(body As Action)
        SyncLock Answers
            If Not Prepared Then Prepare()
            If UiThread Is Nothing Then
                Work = New BlockingCollection(Of Action)
                UiThread = New Thread(AddressOf UiLoop) With {.IsBackground = True}
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.Start(Work)
            End If
        End SyncLock
        Dim err As Exception = Nothing, done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         Seen.Clear() : Answers.Clear() : Raised.Clear()
                         AfterRun()
                         body()
                         If Raised.Count > 0 Then Throw New Exception("the program raised: " & String.Join(vbLf, Raised))
                     Catch ex As Exception
                         err = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(Limit)) Then
            Dim open = String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name))
            UiThread.Abort()
            UiThread = Nothing
            Throw New TimeoutException("UI thread hangs; " & Dialogs() & "; open: " & open)
        End If
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>LocalApplicationData (the program's BasePath) goes to a fresh folder, with the start's stand-ins in place.</summary>
    Private Sub Prepare()
        Directory.CreateDirectory(DataHome)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            Try
                                                                Directory.Delete(DataHome, True)
                                                            Catch
                                                            End Try
                                                        End Sub
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", DataHome)
        Dim dir As String = Path.GetDirectoryName(GetType(Harness).Assembly.Location)
        Do Until File.Exists(Path.Combine(dir, "stubs/start/place.sh"))
            dir = Path.GetDirectoryName(dir)
        Loop
        Dim psi As New ProcessStartInfo("sh", Path.Combine(dir, "stubs/start/place.sh")) With {.UseShellExecute = False}
        psi.EnvironmentVariables("XDG_DATA_HOME") = DataHome
        Process.Start(psi).WaitForExit()
        AddHandler Application.ThreadException, Sub(s, e) Raised.Add(e.Exception)
        Prepared = True
    End Sub

    Private Sub UiLoop(queue As Object)
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
        Dim answerer As New Windows.Forms.Timer With {.Interval = 150}
        AddHandler answerer.Tick, AddressOf Answer
        answerer.Start()
        For Each a In CType(queue, BlockingCollection(Of Action)).GetConsumingEnumerable()
            a()
        Next
        GC.KeepAlive(answerer)
    End Sub

    ''' <summary>Answers the topmost modal dialog with the next queued answer; one left unanswered for
    ''' two seconds is recorded and closed by its first button.</summary>
    Private Sub Answer(sender As Object, e As EventArgs)
        Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If Pending OrElse top Is Nothing OrElse (top Is LastAnswered AndAlso Date.Now < AnsweredAt.AddSeconds(1)) Then Return
        Streak = If(top Is Candidate, Streak + 1, 0) : Candidate = top
        If Answers.Count = 0 AndAlso Streak < 13 Then Return
        ' The answer runs after this tick (Mono holds a timer's ticks while one runs), so a dialog it opens is answered too.
        Pending = True
        top.BeginInvoke(New Action(Sub()
                                       Pending = False
                                       LastAnswered = top : AnsweredAt = Date.Now
                                       Dim handler = If(Answers.Count > 0, Answers.Peek(), Nothing)
                                       If handler IsNot Nothing AndAlso handler(top) Then
                                           If Answers.Count > 0 AndAlso Answers.Peek() Is handler Then Answers.Dequeue()
                                       ElseIf Streak >= 13 Then
                                           Streak = 0
                                           Dim label = top.Controls.Find("LabelX_komunikat", True)
                                           Seen.Add(top.GetType().Name & ": " & If(label.Length > 0, label(0).Text, If(top.GetType().GetField("msgbox_text", Bound)?.GetValue(top), top.Text)))
                                           If Not Press(top, "ButtonX1") Then top.DialogResult = DialogResult.Cancel
                                       Else
                                           LastAnswered = Nothing
                                       End If
                                   End Sub))
    End Sub

    Public Function Dialogs() As String
        Return "dialogs: " & String.Join(" | ", Seen) & "; raised: " & String.Join(" | ", Raised.Select(Function(x) x.GetType().Name & " " & x.Message & " " & x.StackTrace?.Split({vbLf}, StringSplitOptions.None).FirstOrDefault(Function(l) Not l.TrimStart().StartsWith("at System.") AndAlso Not l.TrimStart().StartsWith("at Microsoft.") AndAlso Not l.TrimStart().StartsWith("at (wrapper"))))
    End Function

    ''' <summary>Queues an answer for a coming modal dialog; it returns False to leave a dialog it doesn't handle.</summary>
    Public Sub Expect(handler As Func(Of Form, Boolean))
        Answers.Enqueue(handler)
    End Sub

    ''' <summary>Clicks a form's open button and answers its file dialog with path, as a user picking the file.</summary>
    Public Sub Pick(f As Form, button As String, path As String)
        Expect(AnswerFile(path))
        Assert.True(Press(f, button), button)
    End Sub

    ''' <summary>An answer for a file dialog (open or save): types path and presses its OK button.</summary>
    Public Function AnswerFile(path As String) As Func(Of Form, Boolean)
        Return Function(d)
                   Dim owner = TryCast(d.GetType().GetField("owner", Bound)?.GetValue(d), FileDialog)
                   If owner Is Nothing Then Return False
                   Dim name = GetType(FileDialog).GetField("fileNameComboBox", Bound).GetValue(owner)
                   Dim ok = CType(GetType(FileDialog).GetField("openSaveButton", Bound).GetValue(owner), Button)
                   ' Into the file's folder first (the dialog may start in a folder that is gone), then the file.
                   name.Text = System.IO.Path.GetDirectoryName(path)
                   ok.PerformClick()
                   name.Text = path
                   ok.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>An answer for a folder dialog: picks path and presses OK.</summary>
    Public Function AnswerFolder(path As String) As Func(Of Form, Boolean)
        Return Function(d)
                   Dim owner = TryCast(d.GetType().GetField("owner", Bound)?.GetValue(d), FolderBrowserDialog)
                   If owner Is Nothing Then Return False
                   owner.SelectedPath = path
                   d.DialogResult = DialogResult.OK
                   Return True
               End Function
    End Function

    ''' <summary>Clicks the named button of a form if it is there and visible.</summary>
    Public Function Press(f As Control, name As String) As Boolean
        Dim b = f.Controls.Find(name, True)
        If b.Length = 0 OrElse Not b(0).Visible Then Return False
        Click(AddressOf CType(b(0), Button).PerformClick)
        Return True
    End Function

    ''' <summary>Runs a click. A job's last step opens its result with the desktop's viewer, which Mono can't do here;
    ''' the result is written by then, so that failure is only recorded.</summary>
    Public Sub Click(act As Action)
        Try
            act()
        Catch ex As ComponentModel.Win32Exception When ex.StackTrace.Contains("System.Diagnostics.Process.Start")
            Seen.Add("open result: " & ex.Message)
        End Try
    End Sub

    ''' <summary>Lets go of the run's progress window (Form_PasekWykonaj). A run ends by opening its output folder from
    ''' inside that modal window, which Mono can't do (README): the window stays flagged modal, the windows behind it
    ''' disabled, and Mono raises its Shown (where a run works) once only. It is closed and the program's default
    ''' instance dropped, so the next run, in this test or another, gets a fresh window. Each test and each Job calls it.</summary>
    Public Sub AfterRun()
        Dim forms = GetType(Impozycjoner.Form_Glowna).Assembly.GetType("My.MyProject").GetProperty("Forms", Bound).GetValue(Nothing)
        Dim field = forms.GetType().GetField("m_Form_PasekWykonaj", Bound)
        CType(field.GetValue(forms), Form)?.Close()
        field.SetValue(forms, Nothing)
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a main-window button from code whose panel an unlicensed copy (or the start's stop) hides.</summary>
    Public Sub ClickHidden(button As Control)
        Try
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>The named control of a form (late bound: the program's controls are Friend).</summary>
    Public Function C(f As Control, name As String) As Object
        Dim found = f.Controls.Find(name, True)
        If found.Length = 0 Then Throw New ArgumentException("no control " & name & " on " & f.Name)
        Return found(0)
    End Function

    ''' <summary>A form's component that is no control (ribbon and menu items), by its field name.</summary>
    Public Function Item(f As Object, name As String) As DevComponents.DotNetBar.BaseItem
        Return CType(f.GetType().GetProperty(name, Bound).GetValue(f), DevComponents.DotNetBar.BaseItem)
    End Function

    ''' <summary>The program's default instance of a form (My.Forms.name), as the program opens it.</summary>
    Public Function DefaultForm(name As String) As Form
        Dim forms = GetType(Impozycjoner.Form_Glowna).Assembly.GetType("My.MyProject").GetProperty("Forms", Bound).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name, Bound).GetValue(forms), Form)
    End Function

    ''' <summary>What the start raised and which dialogs it left unanswered, whichever test started the main window.</summary>
    Public StartRaised As New List(Of Exception), StartSeen As New List(Of String)
    Private Started As Form

    ''' <summary>The main window as the program starts it: its default instance constructed, loaded and shown (an unlicensed
    ''' copy's trial notice answered), once per UI thread.</summary>
    Public Function MainWindow() As Form
        Dim g = DefaultForm("Form_Glowna")
        If g IsNot Started Then
            Started = g
            Expect(Function(f) f.Controls.Find("LabelX_komunikat", True).Any(Function(l) l.Text.Contains("txtKoniec_trial1")) AndAlso Press(f, "ButtonX1"))
            g.Show()
            For i = 1 To 20
                Application.DoEvents()
            Next
            StartRaised = Raised.ToList() : StartSeen = Seen.ToList()
            Seen.Clear() : Raised.Clear() : Answers.Clear()
        End If
        Return g
    End Function

    ''' <summary>Loads a PDF into the main window's job table with its open button, as the user does; returns the table.</summary>
    Public Function LoadPdf(g As Form, file As String) As DataGridView
        Item(g, "RibbonTabItem_IMPOZYCJONER").RaiseClick()
        Expect(AnswerFile(file))
        Item(g, "Button_WczytajPDF").RaiseClick()
        Return CType(C(g, "DGW_ListaPlikowI"), DataGridView)
    End Function

    ''' <summary>Runs a test with a tool window shown (its Load runs) as the main window opens it, and closes it after.</summary>
    Public Sub WithTool(name As String, test As Action(Of Form))
        Run(Sub()
                ' Tools open from the started main window (their checks read its job table); its own faults are the start test's.
                Item(MainWindow(), "RibbonTabItem_IMPOZYCJONER").RaiseClick()
                Seen.Clear() : Raised.Clear()
                ' Output names carry each tool's suffix from the tools' options window; left empty, an output
                ' would take its input's name, so a user sets them there first ("_" and the box's name).
                SetSuffixes(DefaultForm("Dodatkowe_Opcje"))
                Dim t = DefaultForm(name)
                t.Show()
                Application.DoEvents()
                Try
                    test(t)
                Finally
                    t.Close()
                End Try
            End Sub)
    End Sub

    Private Sub SetSuffixes(parent As Control)
        For Each box As Control In parent.Controls
            If box.Name.StartsWith("tb_") Then box.Text = "_" & box.Name.Substring(3)
            SetSuffixes(box)
        Next
    End Sub

    ''' <summary>A fresh folder for one test's files, with an "in" folder for its inputs.</summary>
    Public Function Folder(name As String) As String
        Dim d = Path.Combine(DataHome, "work", name)
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(Path.Combine(d, "in"))
        Return d
    End Function

    ''' <summary>Writes in/name under dir: a PDF with one page per (width, height) pair in millimetres, each with a box.</summary>
    Public Function MakePdf(dir As String, name As String, ParamArray sizesMm() As Double) As String
        Dim file = Path.Combine(dir, "in", name)
        Using doc As New PdfDocument()
            For i = 0 To sizesMm.Length - 1 Step 2
                Dim p = doc.AddPage()
                p.Width = PdfSharp.Drawing.XUnit.FromMillimeter(sizesMm(i))
                p.Height = PdfSharp.Drawing.XUnit.FromMillimeter(sizesMm(i + 1))
                Using g = PdfSharp.Drawing.XGraphics.FromPdfPage(p)
                    g.DrawRectangle(PdfSharp.Drawing.XBrushes.Black, 10, 10, 40 + i * 5, 20)
                End Using
            Next
            doc.Save(file)
        End Using
        Return file
    End Function

    Private Function Hash(file As String) As String
        Using md5 = System.Security.Cryptography.MD5.Create()
            Return Convert.ToBase64String(md5.ComputeHash(System.IO.File.ReadAllBytes(file)))
        End Using
    End Function

    ''' <summary>Runs a job and returns the files it wrote or changed under dir, by name.</summary>
    Public Function Job(dir As String, act As Action) As List(Of String)
        Dim before = Directory.GetFiles(dir, "*", SearchOption.AllDirectories).ToDictionary(Function(f) f, Function(f) Hash(f))
        Click(act)
        AfterRun()
        Return Directory.GetFiles(dir, "*", SearchOption.AllDirectories).
            Where(Function(f) Not before.ContainsKey(f) OrElse before(f) <> Hash(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToList()
    End Function

    ''' <summary>The one PDF a job wrote.</summary>
    Public Function Only(outputs As List(Of String)) As String
        Assert.True(outputs.Count = 1, "outputs: " & String.Join(", ", outputs) & "; " & Dialogs())
        Return outputs(0)
    End Function

    ''' <summary>Page sizes of a PDF in whole millimetres, as "WxH" per page.</summary>
    Public Function Sizes(file As String) As String()
        Using doc = PdfReader.Open(file, PdfDocumentOpenMode.Import)
            Return doc.Pages.Cast(Of PdfPage).Select(Function(p) Math.Round(p.Width.Millimeter) & "x" & Math.Round(p.Height.Millimeter)).ToArray()
        End Using
    End Function
End Module
