Imports System.Drawing
Imports System.Reflection
Imports System.Threading
Imports TORDAREX

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's window on one UI thread, as Program.Main does: the VB default instance of Form1
''' belongs to the thread that made it, so every test body runs on that thread through Ui.Run.
''' </summary>
Public NotInheritable Class Ui
    Private Shared marshal As Control

    Private Shared Sub EnsureThread()
        If marshal IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                Application.EnableVisualStyles()
                                Application.SetCompatibleTextRenderingDefault(False)
                                marshal = New Control()
                                marshal.CreateControl()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs a test body on the UI thread; a body left waiting on a window fails after two minutes.</summary>
    Public Shared Sub Run(body As Action)
        EnsureThread()
        Dim result As IAsyncResult = marshal.BeginInvoke(body)
        If Not result.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(2)) Then
            marshal.BeginInvoke(New Action(Sub()
                                               For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                   If Not TypeOf open Is Form1 Then open.Close()
                                               Next
                                           End Sub))
            Throw New TimeoutException("The test was left waiting on a window.")
        End If
        marshal.EndInvoke(result)
    End Sub

    ''' <summary>Lets queued events, timers and deferred list events run.</summary>
    Public Shared Sub Pump(Optional milliseconds As Integer = 150)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    ''' <summary>
    ''' Opens the window as the program does. Under the test host the entry assembly and the startup
    ''' folder are the host's, so the data files are read again from the program's own assembly,
    ''' through its own reader, and the updaters beside the program are looked for beside it.
    ''' </summary>
    Public Shared Function Start(Optional resetSettings As Boolean = True) As Form1
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            open.Close()
        Next
        If resetSettings Then Global.TORDAREX.My.MySettings.Default.Reset()
        Dim f As Form1 = Global.TORDAREX.My.MyProject.Forms.Form1
        f.Show()
        Pump()
        If Assembly.GetEntryAssembly() IsNot GetType(Form1).Assembly Then
            SetField(f, "executing_assembly", GetType(Form1).Assembly)
            ' The mappings as the form declares them (100 and 200), before the first read resized them.
            For Each mappings In {"PropertyMappings", "LibraryMappings"}
                Dim kind As Type = GetField(f, mappings).GetType().GetElementType()
                SetField(f, mappings, Array.CreateInstance(kind, If(mappings = "PropertyMappings", 101, 201)))
            Next
            Invoke(f, "newFITSList")
            f.MessageTextBox.Text = ""
            Dim programFolder As String = Path.GetDirectoryName(New Uri(GetType(Form1).Assembly.CodeBase).LocalPath)
            For Each updater In GetType(Form1).GetFields().Where(Function(x) x.Name.StartsWith("updater"))
                updater.SetValue(f, CStr(updater.GetValue(f)).Replace(Application.StartupPath, programFolder))
            Next
        End If
        Return f
    End Function

    Public Shared Function GetField(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>A control the form keeps private.</summary>
    Public Shared Function Part(Of T)(target As Object, name As String) As T
        Return DirectCast(target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target, Nothing), T)
    End Function

    Public Shared Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    ''' <summary>Calls one of the form's own methods or event handlers.</summary>
    Public Shared Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).
            First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Loads files as when they are named on the command line.</summary>
    Public Shared Sub Load(f As Form1, ParamArray files() As String)
        f.loadFromCommandLine(New ObjectModel.ReadOnlyCollection(Of String)(files), 0)
        Pump()
    End Sub

    ''' <summary>Picks an entry of a combo box as a user does: SelectionChangeCommitted follows.</summary>
    Public Shared Sub Pick(combo As ComboBox, text As String)
        combo.SelectedIndex = combo.Items.IndexOf(text)
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(combo, {EventArgs.Empty})
        Pump()
    End Sub

    ''' <summary>Selects a row of a list as a click does.</summary>
    Public Shared Sub Choose(list As ListView, row As Integer)
        list.Items(row).Selected = True
        Pump()
    End Sub

    ''' <summary>A point inside a cell of a list.</summary>
    Private Shared Function CellPoint(list As ListView, row As Integer, column As Integer) As Point
        Dim x As Integer = list.Items(row).Bounds.Left + 4
        For i As Integer = 0 To column - 1
            x += list.Columns(i).Width
        Next
        Return New Point(x, list.Items(row).Bounds.Top + 3)
    End Function

    ''' <summary>Presses and releases the mouse on a cell of a list, as a click does.</summary>
    Public Shared Sub ClickCell(list As ListView, row As Integer, column As Integer)
        Dim at As Point = CellPoint(list, row, column)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0)
        For Each name In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {e})
        Next
        Pump()
    End Sub

    ''' <summary>Rests the pointer on a cell of a list until its tooltip is asked for.</summary>
    Public Shared Sub Hover(list As ListView, row As Integer, column As Integer)
        Dim at As Point = CellPoint(list, row, column)
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(list, {New MouseEventArgs(MouseButtons.None, 0, at.X, at.Y, 0)})
        Pump(700)
    End Sub

    ''' <summary>The header row of a keyword.</summary>
    Public Shared Function Row(f As Form1, keyword As String) As Integer
        Return f.HeaderValsOLV1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text.Trim() = keyword).Index
    End Function

    ''' <summary>The editor control open on the Editor's cell.</summary>
    Public Shared Function Editor(f As Form1) As Control
        Return f.EditValOLV.Controls.Cast(Of Control)().Single(Function(c) Not TypeOf c Is Label)
    End Function

    ''' <summary>Types a value into the Editor's value cell and presses Enter.</summary>
    Public Shared Sub EnterValue(f As Form1, value As Object)
        ClickCell(f.EditValOLV, 0, 2)
        If TypeOf Editor(f) Is Form1.FloatCellEditorFW Then
            DirectCast(Editor(f), Form1.FloatCellEditorFW).Value = CDbl(value)
        Else
            Editor(f).Text = CStr(value)
        End If
        Press(Editor(f), Keys.Enter)
    End Sub

    ''' <summary>Drops data on a control, as a drag from a file manager ends.</summary>
    Public Shared Function Drop(target As Control, data As IDataObject) As DragDropEffects
        Dim e As New DragEventArgs(data, 0, 10, 10, DragDropEffects.All, DragDropEffects.None)
        For Each name In {"OnDragEnter", "OnDragDrop"}
            GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
        Next
        Pump()
        Return e.Effect
    End Function

    ''' <summary>Presses a key in a control, as the keyboard does.</summary>
    Public Shared Sub Press(c As Control, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(key)})
        Pump()
    End Sub

    ''' <summary>Clicks a button as a user does: its tab pages are brought to the front first.</summary>
    Public Shared Sub Click(button As Button)
        Dim c As Control = button
        While c IsNot Nothing
            Dim page = TryCast(c, TabPage)
            If page IsNot Nothing Then DirectCast(page.Parent, TabControl).SelectedTab = page
            c = c.Parent
        End While
        Pump(50)
        button.PerformClick()
    End Sub

    ''' <summary>Answers the next message box with the button of that text, as a user would.</summary>
    Public Shared Sub Answer(buttonText As String)
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each open As Form In Application.OpenForms
                                   If TypeOf open Is Form1 Then Continue For
                                   Dim b = FindButton(open, buttonText)
                                   If b IsNot Nothing Then
                                       t.Stop()
                                       b.PerformClick()
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Answers the next file dialog: the names typed in its File name box, then Open.</summary>
    Public Shared Sub AnswerFiles(ParamArray paths() As String)
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each open As Form In Application.OpenForms
                                   Dim name = open.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
                                   Dim ok = FindButton(open, "Open")
                                   If name Is Nothing OrElse ok Is Nothing Then Continue For
                                   t.Stop()
                                   name.Text = String.Join(" ", paths.Select(Function(p) """" & p & """"))
                                   ok.PerformClick()
                                   Return
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Shared Function FindButton(parent As Control, text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return DirectCast(c, Button)
            Dim inner = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function
End Class
