Imports System.Reflection
Imports System.Threading

''' <summary>
''' Drives the program as a user does: starts it through its own entry point on a UI thread of its
''' own, then clicks, selects and answers its dialogs and message boxes from the test's thread.
''' </summary>
Public Module App
    Public Form As Form1
    Public StartMessage As String
    Public StartLabels As String
    Public ReadOnly Data As String = IO.Path.Combine(IO.Path.GetTempPath(), "xenappvsync-tests-" & Process.GetCurrentProcess().Id)
    Public Const FarmServer As String = "XA65-LON01"
    Public Const AppVServer As String = "APPV-MGMT01"

    ''' <summary>Starts the program unless it runs, and answers the licence message of its load.</summary>
    Public Sub Start()
        failure = Nothing
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then Return
        Environment.SetEnvironmentVariable("XENAPPVSYNC_STANDIN_DATA", Data)
        Dim program As New Thread(Sub() GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
        program.SetApartmentState(ApartmentState.STA)
        program.IsBackground = True
        program.Start()
        StartMessage = Answer("OK")
        Form = WaitFor(Of Form1)(Function(f) True)
        StartLabels = UI(Function() Form.Label_CTXFarm.Text & "|" & Form.Label_appvsrvr.Text)
    End Sub

    ''' <summary>Starts the program on the shipped farm and connects both panes with their refresh buttons.</summary>
    Public Sub Connect(Optional shippedFarm As Boolean = True)
        Start()
        If shippedFarm Then IO.File.Delete(IO.Path.Combine(Data, "farm.xml"))
        For Each left As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Form).ToArray()
            OnUI(left, New Action(Sub() left.Close()))
        Next
        UI(Sub()
               Form.TextBox_XenAppDC.Text = FarmServer
               Form.Button_RefreshXenApp.PerformClick()
               Form.TextBox_AppVMgmtSvr.Text = AppVServer
               Form.Button_RefreshAppV.PerformClick()
           End Sub)
    End Sub

    Public Function UI(Of T)(work As Func(Of T)) As T
        Return CType(OnUI(Form, work), T)
    End Function

    Public Sub UI(work As Action)
        OnUI(Form, work)
    End Sub

    ''' <summary>Runs work on the program's thread and waits for it. Mono's Invoke runs it on the calling
    ''' thread when the control's creating thread is unknown, as it is here; BeginInvoke always posts.</summary>
    Public Function OnUI(target As Control, work As [Delegate]) As Object
        Return target.EndInvoke(target.BeginInvoke(work))
    End Function

    ''' <summary>Starts work that opens a modal dialog, without waiting for it. Mono drops the exception of
    ''' posted work that is never ended, so it is kept here for Done.</summary>
    Public Sub Post(work As Action)
        Interlocked.Increment(posted)
        Form.BeginInvoke(Sub()
                             Try
                                 work()
                             Catch ex As Exception
                                 failure = ex
                             Finally
                                 Interlocked.Decrement(posted)
                             End Try
                         End Sub)
    End Sub

    Private posted As Integer
    Private failure As Exception

    ''' <summary>Waits until the posted work has run to its end, and fails as it failed.</summary>
    Public Sub Done()
        Dim deadline As Date = Date.Now.AddMinutes(1)
        Do While posted > 0 AndAlso Date.Now < deadline
            Thread.Sleep(50)
        Loop
        If posted > 0 Then Throw New TimeoutException("The posted work did not end.")
        Dim failed As Exception = Interlocked.Exchange(failure, Nothing)
        If failed IsNot Nothing Then Throw New InvalidOperationException("The posted work failed.", failed)
    End Sub

    ''' <summary>Changes the farm behind the program's back, as another administrator does, in the stand-in's data.</summary>
    Public Sub ChangeFarm(change As Action(Of XElement))
        Dim file As String = IO.Path.Combine(Data, "farm.xml")
        Dim farm As XDocument = XDocument.Load(file)
        change(farm.Root)
        farm.Save(file)
    End Sub

    ''' <summary>Selects the farm tree's node with that name (id or folder path).</summary>
    Public Sub SelectFarm(name As String)
        UI(Sub() Form.TreeView_XA6Farm.SelectedNode = Form.TreeView_XA6Farm.Nodes.Find(name, True)(0))
    End Sub

    Public Sub SelectAppV(name As String)
        UI(Sub() Form.TreeView_AppV.SelectedNode = Form.TreeView_AppV.Nodes.Find(name, True)(0))
    End Sub

    ''' <summary>Right-clicks a control at a point, as the mouse does.</summary>
    Public Sub RightClick(target As Control, at As Point)
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New MouseEventArgs(MouseButtons.Right, 1, at.X, at.Y, 0)})
    End Sub

    ''' <summary>Right-clicks a farm tree node and clicks that item of the menu it opens; the item's
    ''' work runs after this returns, so that its dialogs can be answered.</summary>
    Public Sub MenuOnNode(name As String, item As Func(Of ToolStripMenuItem))
        UI(Sub()
               Dim node As TreeNode = Form.TreeView_XA6Farm.Nodes.Find(name, True)(0)
               node.EnsureVisible()
               RightClick(Form.TreeView_XA6Farm, New Point(node.Bounds.X + 2, node.Bounds.Y + 2))
           End Sub)
        Post(Sub() item().PerformClick())
    End Sub

    Public Sub PressEnter(box As TextBox)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>Runs a report and returns the text of the report window it opens, then closes it.</summary>
    Public Function Report(run As Action) As String
        Dim window As Dialog_Report = OpenReport(run)
        Return CStr(OnUI(window, New Func(Of String)(Function()
                                      Dim text As String = window.RichTextBox_Report.Text
                                      window.Close()
                                      Return text
                                  End Function)))
    End Function

    Public Function OpenReport(run As Action) As Dialog_Report
        UI(run)
        Return WaitFor(Of Dialog_Report)(Function(d) True)
    End Function

    ''' <summary>The PowerShell host processes that this test run's program has started.</summary>
    Public Function HostProcesses() As Integer
        Return IO.Directory.GetDirectories("/proc").Count(Function(d)
                                                                Try
                                                                    Return IO.File.ReadAllText(d & "/cmdline").Contains("RunspaceHost.dll") AndAlso
                                                                        IO.File.ReadAllText(d & "/environ").Contains(Data)
                                                                Catch ex As Exception
                                                                    Return False
                                                                End Try
                                                            End Function)
    End Function

    Public Function Logged() As String
        Return IO.File.ReadAllText(IO.Path.Combine(Form.tempwdir, "XenAppVSync.log"))
    End Function

    Public Function Texts(list As ListView) As String()
        Return UI(Function() list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray())
    End Function

    ''' <summary>Waits for the next modal dialog or message box, types into its first text or file name
    ''' box when told to, presses the button with that caption and returns the message it showed.</summary>
    Public Function Answer(button As String, Optional typing As String = Nothing) As String
        Dim dialog As Form = WaitFor(Of Form)(Function(f) f.Modal AndAlso f.GetType().Assembly IsNot GetType(Form1).Assembly)
        Return CStr(OnUI(dialog, New Func(Of String)(Function()
                                      Dim message As String = dialog.Text
                                      Dim field As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                      If field IsNot Nothing Then message = CStr(field.GetValue(dialog))
                                      If typing IsNot Nothing Then Controls(dialog).First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = typing
                                      CType(Controls(dialog).First(Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = button), Button).PerformClick()
                                      Return message
                                  End Function)))
    End Function

    Public Function Controls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ''' <summary>Waits up to a minute for a shown form of that kind whose handle is set.</summary>
    Public Function WaitFor(Of T As Form)(match As Func(Of T, Boolean)) As T
        Dim deadline As Date = Date.Now.AddMinutes(1)
        Do While Date.Now < deadline
            Try
                For Each open As Form In Application.OpenForms.Cast(Of Form).Reverse().ToArray()
                    If TypeOf open Is T AndAlso open.IsHandleCreated AndAlso open.Visible AndAlso match(open) Then Return open
                Next
            Catch ex As InvalidOperationException
            End Try
            Thread.Sleep(100)
        Loop
        Throw New TimeoutException("No " & GetType(T).Name & " was shown.")
    End Function
End Module
