
''' <summary>
''' Starts NanoBSC.exe through its own Main in an application domain of its own, where it is the
''' entry assembly that My.Application.Info describes, and reads or clicks its windows from here.
''' </summary>
Public Class ProgramDomain
    Private ReadOnly domain As AppDomain
    ''' <summary>The windows as they were while the splash screen showed.</summary>
    Public ReadOnly Splash As String

    Public Sub New()
        domain = AppDomain.CreateDomain("NanoBSC", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Dim starter As New Thread(Sub() domain.ExecuteAssembly(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NanoBSC.exe")))
        starter.SetApartmentState(ApartmentState.STA)
        starter.IsBackground = True
        starter.Start()
        Splash = WaitFor("FormSplashScreen")
    End Sub

    ''' <summary>Waits until the named window is shown, and gives the text of every visible window.</summary>
    Public Function WaitFor(ByVal formName As String) As String
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do
            domain.DoCallBack(AddressOf Describe)
            Dim windows = CStr(domain.GetData("windows"))
            If windows.Contains("[" & formName & "]") Then Return windows
            If watch.ElapsedMilliseconds > 20000 Then Throw New TimeoutException(formName & " not shown: " & windows)
            Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>Clicks a menu item or button of a window, as the user does.</summary>
    Public Sub Click(ByVal formName As String, ByVal itemName As String)
        domain.SetData("click", formName & "." & itemName)
        domain.DoCallBack(AddressOf ClickItem)
    End Sub

    Private Shared Sub Describe()
        Dim text As String = ""
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            text &= CStr(form.Invoke(New Func(Of String)(Function() If(form.Visible, "[" & form.Name & "]" & vbLf & Describe(form.Controls), ""))))
        Next
        AppDomain.CurrentDomain.SetData("windows", text)
    End Sub

    Private Shared Function Describe(ByVal controls As Control.ControlCollection) As String
        Dim text As String = ""
        For Each control As Control In controls
            text &= control.Name & ": " & control.Text & vbLf & Describe(control.Controls)
            If TypeOf control Is TreeView Then text &= Describe(CType(control, TreeView).Nodes)
        Next
        Return text
    End Function

    Private Shared Function Describe(ByVal nodes As TreeNodeCollection) As String
        Dim text As String = ""
        For Each node As TreeNode In nodes
            text &= "Node: " & node.FullPath & vbLf & Describe(node.Nodes)
        Next
        Return text
    End Function

    Private Shared Sub ClickItem()
        Dim names = CStr(AppDomain.CurrentDomain.GetData("click")).Split("."c)
        Dim form = Application.OpenForms(names(0))
        Dim item = form.GetType().GetProperty(names(1), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
        form.BeginInvoke(New MethodInvoker(Sub() CallByName(item, "PerformClick", CallType.Method)))
    End Sub
End Class
