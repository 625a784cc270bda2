' The forms share the key folders beside the program under test, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal dialogs that a test opens, in the order they appear, from a timer that ticks
''' inside their modal loops. A String answers a message box by clicking the button of that text;
''' an Action(Of Form) acts on any other dialog. Each message box's text is kept in Messages.
''' </summary>
Public Class DialogAnswers
    Implements IDisposable

    Private WithEvents m_timer As New Timer With {.Interval = 20}
    Private ReadOnly m_answers As New Queue(Of Object)
    Private ReadOnly m_handled As New List(Of Form)
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ParamArray answers As Object())
        For Each answer In answers
            m_answers.Enqueue(answer)
        Next
        m_timer.Start()
    End Sub

    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        m_handled.RemoveAll(Function(f) Not f.Visible)
        For Each f As Form In New ArrayList(Application.OpenForms)
            If Not (f.Modal AndAlso f.Visible AndAlso f.Enabled) OrElse m_handled.Contains(f) Then Continue For
            m_handled.Add(f)
            Dim textField = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If textField IsNot Nothing Then Messages.Add(CStr(textField.GetValue(f)))
            If m_answers.Count = 0 Then
                ' An unexpected dialog is cancelled so that the test fails instead of hanging.
                Messages.Add("unexpected dialog: " & f.Text)
                f.DialogResult = DialogResult.Cancel
            ElseIf TypeOf m_answers.Peek() Is String Then
                ClickButton(f, CStr(m_answers.Dequeue()))
            Else
                CType(m_answers.Dequeue(), Action(Of Form))(f)
            End If
            Return
        Next
    End Sub

    Public Shared Sub ClickButton(parent As Control, caption As String)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = caption Then
                CType(c, Button).PerformClick()
                Return
            End If
        Next
        Throw New InvalidOperationException("No button " & caption & " on " & parent.Text)
    End Sub

    ''' <summary>Answers Mono's open or save dialog with a full path and its Open or Save button.</summary>
    Public Shared Function ChooseFile(path As String, button As String) As Action(Of Form)
        Return Sub(f)
                   For Each c As Control In f.Controls
                       If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = path
                   Next
                   ClickButton(f, button)
               End Sub
    End Function

    Public Shared ReadOnly Proceed As Action(Of Form) = Sub(f) CType(f, frmSelectKeys).cmdProceed.PerformClick()

    Public Shared Function Passkey(text As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, frmRequestPasskey).txtPasskey.Text = text
                   CType(f, frmRequestPasskey).cmdEnter.PerformClick()
               End Sub
    End Function

    Public Shared Function NewKey(holder As String, passkey As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, frmNewKey).txtKeyHolder.Text = holder
                   CType(f, frmNewKey).txtPasskey.Text = passkey
                   CType(f, frmNewKey).cmdCreate.PerformClick()
               End Sub
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class

''' <summary>Key folders beside the program under test, and the forms' private members.</summary>
Public Module Harness

    Public ReadOnly PublicKeys As String = Path.Combine(Application.StartupPath, "Public Keys")
    Public ReadOnly ImportedKeys As String = Path.Combine(Application.StartupPath, "Imported Keys")

    Public Sub ClearKeys()
        For Each folder In {PublicKeys, ImportedKeys}
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
            Directory.CreateDirectory(folder)
        Next
    End Sub

    ''' <summary>Creates a holder's key file in a key folder and returns its token.</summary>
    Public Function MakeKey(folder As String, holder As String, passkey As String) As String
        Dim token = (New CScrambleIC).CreateKey(holder, passkey)
        File.WriteAllText(Path.Combine(folder, holder & ".ice"), token)
        Return token
    End Function

    Public Function KeyToken(folder As String, holder As String) As String
        Return File.ReadAllText(Path.Combine(folder, holder & ".ice"))
    End Function

    Public Function TempFile(name As String) As String
        Dim file = Path.Combine(Path.GetTempPath(), name)
        IO.File.Delete(file)
        Return file
    End Function

    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Clicks a toolbar button as the user does, through the toolbar's ButtonClick event.</summary>
    Public Sub ClickToolbar(bar As ToolBar, button As ToolBarButton)
        CallPrivate(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

    ''' <summary>
    ''' Shows the main window with alice's own key and bob's imported key in place, so that
    ''' its start asks nothing.
    ''' </summary>
    Public Function StartEditor() As frmMain
        ClearKeys()
        MakeKey(PublicKeys, "alice", "alicepk")
        MakeKey(ImportedKeys, "bob", "bobpk")
        Dim editor As New frmMain
        editor.Show()
        Return editor
    End Function

End Module
