Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's main window as its start does, and answers its dialogs as a user would:
''' a dialog's handler runs when the dialog shows; message boxes are answered with MessageAnswer
''' and their texts kept in Messages.
''' </summary>
Public Module ProgramStart

    Public ReadOnly Messages As New List(Of String)
    Public MessageAnswer As String = "Yes"
    Public ReadOnly MessageAnswers As New Queue(Of String)
    Public TrialNoticeShown As Boolean
    Private ReadOnly Handlers As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 50}
    Private Const Hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    Public Sub OnShown(Of T As Form)(act As Action(Of T))
        Expect(GetType(T).FullName, Sub(f) act(CType(f, T)))
    End Sub

    ''' <summary>Answers a file dialog with a path, as a user types it and clicks Open or Save.</summary>
    Public Sub AnswerFileDialog(dialog As FileDialog, path As String)
        Expect(GetType(CommonDialog).FullName & "+DialogForm",
            Sub(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dialog), ComboBox).Text = path
                CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(dialog), Button).PerformClick()
            End Sub)
    End Sub

    Private Sub Expect(typeName As String, act As Action(Of Form))
        Handlers(typeName) = act
        Answered.RemoveWhere(Function(f) f.GetType().FullName = typeName) ' a dialog shown again is a new showing
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        Dim shown = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList()
        ' While a message box is open, only message boxes are answered: the dialog under it goes on after it.
        Dim boxOpen = shown.Any(Function(f) f.GetType().Name = "MessageBoxForm")
        For Each f As Form In shown
            If Answered.Contains(f) OrElse (boxOpen AndAlso f.GetType().Name <> "MessageBoxForm") Then Continue For
            Dim name = f.GetType().FullName
            If f.GetType().Name = "MessageBoxForm" Then
                Answered.Add(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Hidden)?.GetValue(f)))
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim answer = If(MessageAnswers.Count > 0, MessageAnswers.Dequeue(), MessageAnswer)
                Dim pick = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer)
                If pick Is Nothing Then pick = buttons.First()
                f.BeginInvoke(New Action(AddressOf pick.PerformClick))
            ElseIf Handlers.ContainsKey(name) Then
                Answered.Add(f)
                Dim act = Handlers(name)
                Handlers.Remove(name)
                f.BeginInvoke(act, f)
            End If
        Next
        Answered.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
    End Sub

    ''' <summary>A mouse click on a control, raising its MouseClick as a user's click does.</summary>
    Public Sub ClickOn(c As Control)
        GetType(Control).GetMethod("OnMouseClick", Hidden).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>A mouse click in the middle of a grid cell, scrolled into view, as the grid gets a user's click.</summary>
    Public Sub ClickCell(cell As DataGridViewCell)
        Dim grid = cell.DataGridView
        grid.CurrentCell = cell
        Application.DoEvents()
        Dim r = grid.GetCellDisplayRectangle(cell.ColumnIndex, cell.RowIndex, False)
        Dim args = New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each m In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(m, Hidden).Invoke(grid, {args})
        Next
    End Sub

    ''' <summary>A mouse click on a tree node, raising its tree's NodeMouseClick.</summary>
    Public Sub ClickNode(node As TreeNode, Optional button As MouseButtons = MouseButtons.Left)
        GetType(TreeView).GetMethod("OnNodeMouseClick", Hidden).Invoke(node.TreeView, {New TreeNodeMouseClickEventArgs(node, button, 1, 0, 0)})
    End Sub

    ''' <summary>The "..." button of a property in a property grid (found by its name, in a category or not): its editor's dialog opens.</summary>
    Public Sub EditInGrid(grid As PropertyGrid, name As String)
        Dim root = grid.SelectedGridItem
        While root.Parent IsNot Nothing : root = root.Parent : End While
        grid.SelectedGridItem = root.GridItems.Cast(Of GridItem).SelectMany(Function(c) If(c.GridItemType = GridItemType.Category, c.GridItems.Cast(Of GridItem), {c})).
            First(Function(i) i.PropertyDescriptor IsNot Nothing AndAlso i.PropertyDescriptor.Name = name)
        Dim view = GetType(PropertyGrid).GetField("property_grid_view", Hidden).GetValue(grid)
        view.GetType().GetMethod("DialogButtonClicked", Hidden).Invoke(view, {view, EventArgs.Empty})
    End Sub

    ''' <summary>A double click on a control, raising its DoubleClick.</summary>
    Public Sub DoubleClickOn(c As Control)
        GetType(Control).GetMethod("OnDoubleClick", Hidden).Invoke(c, {EventArgs.Empty})
    End Sub

    Public Function StartHome(Optional freshTrial As Boolean = False) As FormHome
        If freshTrial Then Registry.CurrentUser.DeleteSubKeyTree(FormHome.ProjectKeyName, False)
        ' The program's thread runs its window's messages: background work reports back to it, as under Application.Run.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim home As FormHome = EvvaNex.My.MyProject.Forms.FormHome
        If Not home.Visible Then
            OnShown(Of FormTrialExpired)(Sub(f)
                                             TrialNoticeShown = True
                                             f.ButtonContinue.PerformClick()
                                         End Sub)
            home.Show()
            Application.DoEvents()
        End If
        Messages.Clear()
        Return home
    End Function

    Public Function NewFolder(name As String) As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "evvanex-tests", name)
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(dir))
        Return dir
    End Function

End Module

''' <summary>All tests share one running program, started with no trial recorded yet; at the end its windows are closed while the display is still there.</summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Public Class ProgramFixture
    Implements IDisposable

    Public Sub New()
        StartHome(freshTrial:=True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MessageAnswer = "No" ' closing asks whether to save an unsaved project
        ' The program's dialogs are its default instances: dispose them, then the main window.
        Dim forms = EvvaNex.My.MyProject.Forms
        For Each fi In forms.GetType().GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim f = TryCast(fi.GetValue(forms), Form)
            If f IsNot Nothing AndAlso Not TypeOf f Is FormHome Then f.Dispose()
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
End Class
