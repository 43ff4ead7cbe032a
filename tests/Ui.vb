Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Test helper. Runs test code on one thread that owns the program's forms and pumps their
''' messages, answers the message boxes and dialogs they open, writes Config.ini and pictures,
''' and captures standard error, where the stand-ins of stubs/ speak.
''' </summary>
Friend Module Ui
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly Errors As New List(Of Exception)
    ''' <summary>The path that the next file or folder dialog returns; with none, a file dialog is cancelled.</summary>
    Public Choice As String

    Private Pump As Control
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Starts the forms' thread, once.</summary>
    Private Sub Start()
        If Pump IsNot Nothing Then Return
        ' Mono's file dialog opens on the desktop when its last folder is gone, and without that
        ' folder it refuses every typed path.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim ready As New ManualResetEvent(False)
        Dim thread As New Thread(
            Sub()
                Pump = New Control()
                Dim handle = Pump.Handle
                AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
                Dim answering As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler answering.Tick, AddressOf Answer
                answering.Start()
                ready.Set()
                Application.Run()
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
    End Sub

    Public ReadOnly Property Forms As Breakfirst.My.MyProject.MyForms
        Get
            Return Breakfirst.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property AppDir As String
        Get
            Return Breakfirst.My.MyProject.Application.Info.DirectoryPath
        End Get
    End Property

    ''' <summary>Shows the settings screen, as the tray menu does, and returns it.</summary>
    Public Function OpenSettings() As Breakfirst.SetteiForm
        Return Run(Function()
                       Forms.SetteiForm.Show()
                       Return Forms.SetteiForm
                   End Function)
    End Function

    ''' <summary>Runs the action on the forms' thread; an exception comes back to the test.</summary>
    Public Sub Run(action As Action)
        Start()
        Dim failure As Exception = Nothing
        Pump.Invoke(New MethodInvoker(
            Sub()
                Try
                    action()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure)
    End Sub

    Public Function Run(Of T)(func As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = func())
        Return result
    End Function

    ''' <summary>Waits, with the forms' messages pumped, until the condition holds.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim until = Date.Now.AddSeconds(seconds)
        Do
            If Run(condition) Then Return True
            Thread.Sleep(50)
        Loop While Date.Now < until
        Return False
    End Function

    ''' <summary>Disposes the program's default form instances, and clears what the last test left.</summary>
    Public Sub Reset()
        Run(Sub()
                Forms.Form1 = Nothing
                Forms.SetteiForm = Nothing
                Forms.TestForm = Nothing
                Forms.TimerWindowForm = Nothing
                Forms.BigForm = Nothing
            End Sub)
        Thread.Sleep(200)
        Run(Sub() Application.DoEvents())
        Messages.Clear()
        Answers.Clear()
        Errors.Clear()
        Choice = Nothing
    End Sub

    ''' <summary>Writes Config.ini as shipped, with the given Key=Value lines in place of its own.</summary>
    Public Sub Config(ParamArray settings As String())
        Dim sjis = Text.Encoding.GetEncoding("Shift_JIS")
        Dim lines = File.ReadAllLines(Path.Combine(AppDir, "shipped.ini"), sjis)
        For Each setting In settings
            Dim key = setting.Substring(0, setting.IndexOf("=") + 1)
            lines = lines.Select(Function(line) If(line.StartsWith(key), setting, line)).ToArray()
        Next
        File.WriteAllLines(Path.Combine(AppDir, "設定", "Config.ini"), lines, sjis)
    End Sub

    ''' <summary>Reads a value of Config.ini through the program's own INI function.</summary>
    Public Function Ini(section As String, key As String) As String
        Return Breakfirst.Module1.GetIni(section, key, "", AppDir & "\設定\Config.ini")
    End Function

    ''' <summary>A new empty folder for a test's pictures.</summary>
    Public Function Folder(name As String) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "breakfirst-tests", name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Writes a small picture (the format follows the extension) and returns its path.</summary>
    Public Function Picture(path As String) As String
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        Using bitmap As New Bitmap(8, 8)
            bitmap.Save(path, If(path.EndsWith(".png"), Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg))
        End Using
        Return path
    End Function

    ''' <summary>Raises an event of a control or the tray icon through its own On... method.</summary>
    Public Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, Hidden, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Writes a per-picture settings file beside the picture, in Shift_JIS.</summary>
    Public Sub Kobetu(picture As String, ParamArray lines As String())
        File.WriteAllLines(IO.Path.ChangeExtension(picture, ".txt"), lines, Text.Encoding.GetEncoding("Shift_JIS"))
    End Sub

    <DllImport("libc")> Private Function dup(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function dup2(fd As Integer, target As Integer) As Integer
    End Function

    ''' <summary>What the action, run on the test's thread, writes on standard error (file descriptor 2).</summary>
    Public Function Stderr(action As Action) As String
        Dim file = Path.GetTempFileName()
        Dim saved = dup(2)
        Using stream As New FileStream(file, FileMode.Create)
            dup2(stream.SafeFileHandle.DangerousGetHandle().ToInt32(), 2)
            Try
                action()
            Finally
                dup2(saved, 2)
            End Try
        End Using
        Return IO.File.ReadAllText(file)
    End Function

    ''' <summary>Answers the open message boxes and dialogs.</summary>
    Private Sub Answer(sender As Object, e As EventArgs)
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not form.Visible OrElse Answering.Contains(form) Then Continue For
            ' Mono's file dialog deadlocks when it closes while it still makes its thumbnails.
            If Not Seen.ContainsKey(form) Then Seen(form) = Date.Now
            If form.GetType().Name = "DialogForm" AndAlso Date.Now < Seen(form).AddSeconds(1) Then Continue For
            Answering.Add(form)
            Try
                AnswerForm(form)
            Finally
                Answering.Remove(form)
            End Try
        Next
    End Sub

    ' The forms being answered now; a dialog may pump messages while it closes.
    Private ReadOnly Answering As New HashSet(Of Form)
    Private ReadOnly Seen As New Dictionary(Of Form, Date)

    ''' <summary>Answers one message box (recording its text) or file, folder, font or colour dialog.</summary>
    Private Sub AnswerForm(form As Form)
        Dim type = form.GetType()
        If type.Name = "MessageBoxForm" Then
            Messages.Add(CStr(type.GetField("msgbox_text", Hidden).GetValue(form)))
            Dim buttons = CType(type.GetField("msgbox_buttons", Hidden).GetValue(form), MessageBoxButtons)
            Dim reply = If(buttons = MessageBoxButtons.OK, DialogResult.OK,
                           If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Cancel))
            Dim handler = If(reply = DialogResult.OK, "Ok", reply.ToString()) & "Click"
            type.GetMethod(handler, Hidden).Invoke(form, {Nothing, EventArgs.Empty})
        ElseIf type.Name = "DialogForm" Then
            Dim dialog = type.GetField("owner", Hidden).GetValue(form)
            If TypeOf dialog Is FileDialog AndAlso Choice Is Nothing Then
                form.DialogResult = DialogResult.Cancel
                Return
            ElseIf TypeOf dialog Is FileDialog Then
                Dim box = CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dialog), ComboBox)
                box.Text = Choice
                CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(dialog), Button).PerformClick()
                Return
            End If
            If TypeOf dialog Is FolderBrowserDialog Then CType(dialog, FolderBrowserDialog).SelectedPath = Choice
            form.DialogResult = DialogResult.OK
        End If
    End Sub
End Module
