
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one STA thread with a message loop, the thread that owns the program's
''' default form instances, and acts there as the user does: keys, right clicks and answers to the
''' modal dialogs that the program opens.
''' </summary>
Friend Module Gui
    Private marshal As Control
    Private ReadOnly replies As New List(Of Reply)

    Public Class Reply
        Public Seen As Boolean
        ''' <summary>The texts of the dialog's controls, a line each, as it was answered.</summary>
        Public Text As String
        Friend ReadOnly Timer As New System.Windows.Forms.Timer With {.Interval = 50}
    End Class

    Public Sub Run(ByVal body As Action)
        If marshal Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim loopThread As New Thread(Sub()
                                             marshal = New Control()
                                             marshal.CreateControl()
                                             ready.Set()
                                             Application.Run()
                                         End Sub)
            loopThread.SetApartmentState(ApartmentState.STA)
            loopThread.IsBackground = True
            loopThread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        marshal.BeginInvoke(New MethodInvoker(Sub()
                                                  Try
                                                      body()
                                                  Catch ex As Exception
                                                      failure = ex
                                                  End Try
                                                  For Each reply In replies
                                                      reply.Timer.Stop()
                                                  Next
                                                  replies.Clear()
                                                  done.Set()
                                              End Sub))
        If Not done.WaitOne(60000) Then Throw New TimeoutException("The program did not answer within a minute")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Runs the body as Run does, on a system whose decimal separator is a comma.</summary>
    Public Sub RunWithCommaDecimals(ByVal body As Action)
        Run(Sub()
                Dim culture = Thread.CurrentThread.CurrentCulture
                Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                Try
                    body()
                Finally
                    Thread.CurrentThread.CurrentCulture = culture
                End Try
            End Sub)
    End Sub

    ''' <summary>The main window, shown as the splash screen shows it.</summary>
    Public ReadOnly Property Main As frmMain
        Get
            Dim form = Global.NanoBSC.My.MyProject.Forms.frmMain
            If Not form.Visible Then form.Show()
            Return form
        End Get
    End Property

    ''' <summary>The main window after New Configuration (answered Yes) and a 30 minute alarm.</summary>
    Public Function Fresh() As frmMain
        Dim form = Main
        Dim reply = Answer("Clear The Current Configuration", button:="Yes")
        Shortcut(form, Keys.Control Or Keys.N)
        reply.Timer.Stop()
        form.MinutesToolStripMenuItem.PerformClick()
        Return form
    End Function

    ''' <summary>
    ''' Waits for the next dialog with this title, types text into its text box or file name box,
    ''' and clicks the button.
    ''' </summary>
    Public Function Answer(ByVal title As String, Optional ByVal text As String = Nothing, Optional ByVal button As String = "OK") As Reply
        Dim reply As New Reply
        AddHandler reply.Timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = title)
                If dialog Is Nothing Then Return
                reply.Timer.Stop()
                reply.Seen = True
                Dim all = Descendants(dialog)
                reply.Text = String.Join(vbLf, all.Select(Function(c) c.Text))
                If text IsNot Nothing Then
                    Dim box = all.FirstOrDefault(Function(c) TypeOf c Is TextBox)
                    If box Is Nothing Then box = all.Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First()
                    box.Text = text
                End If
                CType(all.First(Function(c) TypeOf c Is Button AndAlso c.Text = button), Button).PerformClick()
            End Sub
        replies.Add(reply)
        reply.Timer.Start()
        Return reply
    End Function

    Private Function Descendants(ByVal parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In parent.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    ''' <summary>A menu shortcut key pressed in a window.</summary>
    Public Sub Shortcut(ByVal form As Form, ByVal keys As Keys)
        GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {Message.Create(form.Handle, &H100, IntPtr.Zero, IntPtr.Zero), keys})
    End Sub

    ''' <summary>A character typed into a control.</summary>
    Public Sub Type(ByVal control As Control, ByVal key As Char)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {New KeyPressEventArgs(key)})
    End Sub

    ''' <summary>A right click on a tree node, which selects it before its context menu opens.</summary>
    Public Sub RightClick(ByVal node As TreeNode)
        node.EnsureVisible()
        Dim tree = node.TreeView
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tree, New Object() {New MouseEventArgs(MouseButtons.Right, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0)})
    End Sub

    ''' <summary>The interface window as F9 shows it, after its own New Configuration and a 30 minute alarm.</summary>
    Public Function InterfaceWindow() As frmInterface
        Dim window = Global.NanoBSC.My.MyProject.Forms.frmInterface
        If Not window.Visible Then Shortcut(Main, Keys.F9)
        window.NewConfigurationToolStripMenuItem.PerformClick()
        window.MinutesToolStripMenuItem1.PerformClick()
        Return window
    End Function

    ''' <summary>Right-click > Set device count on a device of the main window, answering the count dialog.</summary>
    Public Function SetCount(ByVal device As TreeNode, ByVal count As String) As Reply
        RightClick(device)
        Dim dialog = Answer("Input Device Count", count)
        Main.SetDeviceToolStripMenuItem.PerformClick()
        Return dialog
    End Function

    ''' <summary>
    ''' Writes a report through its shortcut, naming it in the save dialog, which opens in the
    ''' window's reports folder, and gives its text.
    ''' </summary>
    Public Function WriteReport(ByVal form As Form, ByVal key As Keys, ByVal title As String, ByVal folder As String) As String
        Dim written = folder & "\test report.txt"
        File.Delete(written)
        Answer(title, "test report", "Save")
        Shortcut(form, key)
        Dim text = File.ReadAllText(written)
        File.Delete(written)
        Return text
    End Function

    ''' <summary>A file in the tests' own temporary folder, deleted if it is there.</summary>
    Public Function Scratch(ByVal name As String) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "nanobsc-tests")
        Directory.CreateDirectory(folder)
        File.Delete(Path.Combine(folder, name))
        Return Path.Combine(folder, name)
    End Function

    ''' <summary>
    ''' Does the action with a notepad first on PATH that runs stubs/notepad into a file, and gives
    ''' the text that it showed.
    ''' </summary>
    Public Function Shown(ByVal action As Action) As String
        Dim shownText = Scratch("shown.txt")
        Dim notepad = Scratch("notepad")
        Dim stub = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/notepad"))
        File.WriteAllText(notepad, "#!/bin/sh" & vbLf & "'" & stub & "' ""$@"" > '" & shownText & ".part' && mv '" & shownText & ".part' '" & shownText & "'" & vbLf)
        Process.Start("chmod", "+x " & notepad).WaitForExit()
        Dim folder = Path.GetDirectoryName(notepad)
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(folder) Then
            Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        action()
        Dim watch = Stopwatch.StartNew()
        Do Until File.Exists(shownText) OrElse watch.ElapsedMilliseconds > 10000
            Thread.Sleep(50)
        Loop
        Return File.ReadAllText(shownText)
    End Function

    ''' <summary>The tree node with this key.</summary>
    Public Function Node(ByVal tree As TreeView, ByVal key As String) As TreeNode
        Return tree.Nodes.Find(key, True).Single()
    End Function
End Module
