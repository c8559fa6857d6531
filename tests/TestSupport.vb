Imports System.IO
Imports System.Reflection

''' <summary>
''' Helpers for the tests: a fresh account set made from the shipped template, answers for the modal windows the code
''' opens (message boxes and dialogs), and access to the forms' private handlers and controls.
''' </summary>
Public Module TestSupport
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Copies data.dll into data\&lt;name&gt;\data.mdb of root (by default a new folder) and logs admin into it.</summary>
    Public Function NewSet(Optional ByVal name As String = "001_测试_2024", Optional ByVal root As String = Nothing) As String
        If root Is Nothing Then root = Path.Combine(Path.GetTempPath(), "fenrelor-" & Guid.NewGuid().ToString("N"))
        Dim dir = Path.Combine(root, "data", name)
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.dll"), Path.Combine(dir, "data.mdb"))
        FENRELOR.main.strsyszddir = Path.Combine(dir, "data.mdb")
        FENRELOR.main.strsyszdname = name
        FENRELOR.main.strsysdata = "Provider=Microsoft.jet.oledb.4.0;Data Source=""" & FENRELOR.main.strsyszddir & """"
        FENRELOR.main.curuserid = "1"
        FENRELOR.main.curusername = "admin"
        FENRELOR.main.nowdate = #3/7/2024#
        FENRELOR.main.xinsysdata = False
        Return root
    End Function

    ''' <summary>
    ''' Runs the action while a timer answers every modal window: a message box gets Yes/OK (or No/Cancel when
    ''' yes is False); another dialog goes to answer, and is cancelled when answer is absent or returns False.
    ''' Returns the texts of the message boxes shown.
    ''' </summary>
    Public Function Dialogs(ByVal action As Action, Optional ByVal answer As Func(Of Form, Boolean) = Nothing,
                            Optional ByVal yes As Boolean = True) As List(Of String)
        Dim seen As New List(Of String)
        Dim busy As Boolean = False
        ' Mono's file dialogs open on the Desktop folder and keep warning where it is missing (a fresh machine).
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick,
            Sub()
                Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None).ToList()
                ' Message boxes first, also while a dialog is being answered: one may stand over that dialog.
                For Each f In open.Where(Function(x) x.GetType().Name = "MessageBoxForm")
                    seen.Add(CStr(f.GetType().GetField("msgbox_text", Hidden).GetValue(f)))
                    Dim buttons = CType(f.GetType().GetField("msgbox_buttons", Hidden).GetValue(f), MessageBoxButtons)
                    Dim yesNo = buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel
                    f.DialogResult = If(yesNo, If(yes, DialogResult.Yes, DialogResult.No), If(yes, DialogResult.OK, DialogResult.Cancel))
                Next
                If busy Then Return
                busy = True
                Try
                    For Each f In open.Where(Function(x) x.GetType().Name <> "MessageBoxForm" AndAlso x.DialogResult = DialogResult.None)
                        If answer Is Nothing OrElse Not answer(f) Then f.DialogResult = DialogResult.Cancel
                    Next
                Finally
                    busy = False
                End Try
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>The type names of the modal forms the last Modal call met.</summary>
    Public ReadOnly opened As New List(Of String)

    ''' <summary>A fill for Modal: what the next modal form of type T gets.</summary>
    Public Function Fill(Of T As Form)(ByVal a As Action(Of T)) As KeyValuePair(Of Type, Action(Of Form))
        Return New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) a(CType(f, T)))
    End Function

    ''' <summary>
    ''' Runs the action; each modal form that opens takes the first unused fill of its type (posted, so its own
    ''' message boxes get answered) and is cancelled when that is done; other modal forms are cancelled at once.
    ''' The modal forms' type names go to opened; returns the message boxes' texts. An exception in a fill is thrown here.
    ''' </summary>
    Public Function Modal(ByVal action As Action, ByVal ParamArray fills() As KeyValuePair(Of Type, Action(Of Form))) As List(Of String)
        Dim todo = fills.ToList(), seen As New HashSet(Of Form), busy As New HashSet(Of Form), err As Exception = Nothing
        opened.Clear()
        Dim shown = Dialogs(action, Function(f)
                                   If seen.Add(f) Then
                                       opened.Add(f.GetType().Name)
                                       Dim i = todo.FindIndex(Function(p) p.Key Is f.GetType())
                                       If i >= 0 Then
                                           Dim go = todo(i).Value
                                           todo.RemoveAt(i)
                                           busy.Add(f)
                                           f.BeginInvoke(Sub()
                                                             Try
                                                                 go(f)
                                                             Catch ex As Exception
                                                                 err = ex
                                                             End Try
                                                             busy.Remove(f)
                                                         End Sub)
                                       End If
                                   End If
                                   Return busy.Contains(f)
                               End Function)
        If err IsNot Nothing Then Throw err
        Return shown
    End Function

    ''' <summary>Calls a private method of the form with these arguments.</summary>
    Public Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim m = target.GetType().GetMethods(Hidden).First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Calls a private event handler as a click would.</summary>
    Public Sub Click(ByVal target As Object, ByVal name As String)
        Invoke(target, name, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>A control or field of a form by its name.</summary>
    Public Function Ctl(Of T)(ByVal target As Object, ByVal name As String) As T
        Dim p = target.GetType().GetProperty(name, Hidden)
        If p IsNot Nothing Then Return CType(p.GetValue(target), T)
        Return CType(target.GetType().GetField(name, Hidden).GetValue(target), T)
    End Function

    ''' <summary>Shows the form and runs its Timer1 tick at once (the lists load from it).</summary>
    Public Function Open(Of T As Form)(ByVal f As T) As T
        f.Show()
        If f.GetType().GetMethod("Timer1_Tick", Hidden) IsNot Nothing Then Invoke(f, "Timer1_Tick", Nothing, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>Clicks a button of the form's ToolBar1.</summary>
    Public Sub Press(ByVal f As Form, ByVal button As String)
        Invoke(f, "ToolBar1_ButtonClick", Nothing, New ToolBarButtonClickEventArgs(Ctl(Of ToolBarButton)(f, button)))
    End Sub

    ''' <summary>The main window, its timers stopped (the tests call their handlers).</summary>
    Public Function NewMain() As Formmain
        Dim fm As New Formmain
        Ctl(Of Timer)(fm, "Timer1").Enabled = False
        Ctl(Of Timer)(fm, "Timer2").Enabled = False
        Return fm
    End Function

    ''' <summary>Clicks ToolBar1 as a button with this Tag would.</summary>
    Public Sub PressTag(ByVal f As Form, ByVal tag As String)
        Invoke(f, "ToolBar1_ButtonClick", Nothing, New ToolBarButtonClickEventArgs(New ToolBarButton With {.Tag = tag}))
    End Sub

    ''' <summary>A grid of the form.</summary>
    Public Function Grid(ByVal f As Form, Optional ByVal name As String = "c1fgcust") As C1.Win.C1FlexGrid.C1FlexGrid
        Return Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, name)
    End Function

    ''' <summary>Cells of a grid row joined with "|".</summary>
    Public Function Line(ByVal g As C1.Win.C1FlexGrid.C1FlexGrid, ByVal r As Integer, ParamArray cols() As Integer) As String
        Return String.Join("|", cols.Select(Function(c) Convert.ToString(g(r, c))))
    End Function

    ''' <summary>Rows of a query on the current account set's file, read directly with SQLite.</summary>
    Public Function Query(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & FENRELOR.main.strsyszddir.Replace("\", "/"))
            cn.Open()
            Using cmd = cn.CreateCommand()
                cmd.CommandText = sql
                dt.Load(cmd.ExecuteReader())
            End Using
        End Using
        Return dt
    End Function
End Module
