Imports System.Reflection

''' <summary>
''' Answers, one by one and in order, the modal windows that the code under test opens (message
''' boxes, input boxes, forms), from a timer that ticks inside their message loops. A window left
''' with no answer is cancelled, so that a test never hangs. Seen holds what each window said.
''' </summary>
Public NotInheritable Class Dialogs
    Implements IDisposable

    Private ReadOnly m_Answers As Queue(Of Action(Of Form))
    Private ReadOnly m_Handled As New List(Of Form)
    Private WithEvents m_Timer As New Timer With {.Interval = 50}
    ''' <summary>Runs the answers on this thread's message loop, after the tick.</summary>
    Private ReadOnly m_Invoker As New Control
    Public ReadOnly Seen As New List(Of String)
    ''' <summary>What the windows that found no answer left said.</summary>
    Public ReadOnly Unanswered As New List(Of String)

    Public Sub New(ByVal ParamArray answers As Action(Of Form)())
        m_Answers = New Queue(Of Action(Of Form))(answers)
        ' Windows of earlier tests that Mono still lists are not this test's.
        m_Handled.AddRange(Application.OpenForms.Cast(Of Form))
        m_Invoker.CreateControl()
        m_Timer.Start()
    End Sub

    ''' <summary>Closes the window with the result, as its button would.</summary>
    Public Shared Function Answer(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>Types the text in the input box and confirms it; another window (an error) is cancelled, so that the test fails on its asserts.</summary>
    Public Shared Function Type(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   If Not f.Controls.OfType(Of TextBox).Any Then
                       f.DialogResult = DialogResult.Cancel
                       Return
                   End If
                   f.Controls.OfType(Of TextBox).First.Text = text
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>True when a window said text (in its caption or message).</summary>
    Public Function Said(ByVal text As String) As Boolean
        Return Seen.Any(Function(s) s.Contains(text))
    End Function

    Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.Modal AndAlso f.Visible AndAlso f.IsHandleCreated AndAlso Not m_Handled.Contains(f) Then
                m_Handled.Add(f)
                Dim message As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                ' A message box keeps its text in a field, an input box in its labels.
                Seen.Add(f.Text & " | " & If(message Is Nothing, String.Join(" ", f.Controls.OfType(Of Label).Select(Function(l) l.Text)), CStr(message.GetValue(f))))
                If m_Answers.Count = 0 Then Unanswered.Add(Seen.Last)
                Dim act As Action(Of Form) = If(m_Answers.Count > 0, m_Answers.Dequeue(), Answer(DialogResult.Cancel))
                ' Run after this tick: the timer does not tick again inside its own handler, and
                ' an answer may open the next window.
                m_Invoker.BeginInvoke(New Action(Sub() act(f)))
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Waits for the menu's background loads (alerts and trash) to have set their tree nodes, which
    ''' they could not do on a closed menu.
    ''' </summary>
    Public Shared Sub WaitForMenu(ByVal menu As Form)
        Dim tree As TreeView = Member(menu, "tvMenu")
        Dim limit As Date = Now.AddSeconds(20)
        Do While tree.Nodes.Cast(Of TreeNode).Any(Function(n) n.Text = "Caricamento in corso...") AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Acts on the menu once its background loads are done.</summary>
    Public Shared Function OnMenu(ByVal act As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   WaitForMenu(f)
                   act(f)
               End Sub
    End Function

    ''' <summary>Presses the key in the window, as its key handler gets it.</summary>
    Public Shared Sub Press(ByVal frm As Form, ByVal key As Keys)
        [Call](frm, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>Clicks the window's button or tool strip button of that name.</summary>
    Public Shared Sub Click(ByVal frm As Form, ByVal button As String)
        Member(frm, button).PerformClick()
    End Sub

    ''' <summary>Chooses in the combo the item shown with the text.</summary>
    Public Shared Sub Choose(ByVal frm As Form, ByVal combo As String, ByVal text As String)
        Dim box As ComboBox = Member(frm, combo)
        box.SelectedIndex = box.FindStringExact(text)
    End Sub

    ''' <summary>True when the combo offers an item shown with the text.</summary>
    Public Shared Function Offers(ByVal frm As Form, ByVal combo As String, ByVal text As String) As Boolean
        Dim box As ComboBox = Member(frm, combo)
        Return box.Items.Cast(Of Object).Any(Function(i) box.GetItemText(i) = text)
    End Function

    ''' <summary>The texts of the grid's visible text columns, "/" between cells and "," between rows.</summary>
    Public Shared Function Rows(ByVal frm As Form) As String
        Dim grid As DataGridView = Member(frm, "DGW")
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("/", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible AndAlso TypeOf c.OwningColumn Is DataGridViewTextBoxColumn).Select(Function(c) Convert.ToString(c.Value)))))
    End Function

    ''' <summary>Types the file's name in the file dialog and presses its Save or Open button.</summary>
    Public Shared Function ChooseFile(ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog As FileDialog = Member(f, "owner")
                   Member(dialog, "fileNameComboBox").Text = file
                   Member(dialog, "openSaveButton").PerformClick()
               End Sub
    End Function

    ''' <summary>Reads a member (field or property, of any access) of the object by name.</summary>
    Public Shared Function Member(ByVal obj As Object, ByVal name As String) As Object
        Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim t As Type = obj.GetType
        Do While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(name, flags Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(obj)
            Dim fi As FieldInfo = t.GetField(name, flags Or BindingFlags.DeclaredOnly)
            If fi IsNot Nothing Then Return fi.GetValue(obj)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType.Name, name)
    End Function

    ''' <summary>Calls a method (of any access) of the object by name.</summary>
    Public Shared Function [Call](ByVal obj As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Dim t As Type = obj.GetType
        Do While t IsNot Nothing
            Dim m As MethodInfo = t.GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If m IsNot Nothing Then Return m.Invoke(obj, args)
            t = t.BaseType
        Loop
        Throw New MissingMethodException(obj.GetType.Name, name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Dispose()
        m_Invoker.Dispose()
    End Sub
End Class
