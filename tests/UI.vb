Imports System.IO
Imports System.Reflection
Imports System.Text

' Drives the real form as a user would: keys go through the controls' own message handling, and
' each dialog that a job opens is answered by the test.
Friend Module UI
    Public ReadOnly SJIS As Encoding = Encoding.GetEncoding("Shift_JIS")
    Public ReadOnly SettingsFile As String = Application.StartupPath & "/INI/COMMON.xml"
    Public ReadOnly LabelDir As String = Application.StartupPath & "/Label/"

    ' The settings file as shipped, with the given elements changed ("Xml担当者", "99", ...).
    Sub ResetSettings(ParamArray pairs() As String)
        Dim s As String = File.ReadAllText(Application.StartupPath & "/INI/COMMON.orig", SJIS)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            s = RegularExpressions.Regex.Replace(s, "<" & pairs(i) & ">.*?</", "<" & pairs(i) & ">" & pairs(i + 1) & "</")
        Next
        File.WriteAllText(SettingsFile, s, SJIS)
    End Sub

    ' A new main form, shown and past its start; the start's dialogs go to the answers.
    Function StartForm(ParamArray answers() As Action(Of Form)) As frmOT0310
        Dim frm As New frmOT0310
        Answer(Sub()
                   frm.Show()
                   Pump()
               End Sub, answers)
        Return frm
    End Function

    ' Lets queued events (Shown, BeginInvoke, timers) run.
    Sub Pump()
        For i As Integer = 1 To 4
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Next
    End Sub

    ' A key press on the control, through PreProcessMessage and WndProc as the message loop does.
    Sub Press(ctl As Control, key As Keys, ParamArray answers() As Action(Of Form))
        Answer(Sub()
                   Dim m As Message = Message.Create(ctl.Handle, &H100, New IntPtr(CInt(key)), IntPtr.Zero)
                   If Not ctl.PreProcessMessage(m) Then
                       GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {m})
                   End If
                   Pump()
               End Sub, answers)
    End Sub

    ' A mouse press on the control at (x, y); twice in a row makes a double-click.
    Sub Click(ctl As Control, x As Integer, y As Integer, ParamArray answers() As Action(Of Form))
        Answer(Sub()
                   GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                   Pump()
               End Sub, answers)
    End Sub

    ' Raises a control's event through its On... method, as a pick in a combo's list does.
    Sub Raise(ctl As Control, strOnEvent As String, ParamArray answers() As Action(Of Form))
        Answer(Sub()
                   ctl.GetType.GetMethod(strOnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {EventArgs.Empty})
                   Pump()
               End Sub, answers)
    End Sub

    ' The texts of the message boxes shown by the last Answer.
    Public Messages As New List(Of String)

    ' Runs act; each modal dialog that it opens goes, in turn, to the next answer (none left: closed).
    Sub Answer(act As Action, answers() As Action(Of Form))
        Dim todo As New Queue(Of Action(Of Form))(answers)
        Dim done As New List(Of Form)
        Dim msgs As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               done.RemoveAll(Function(f) Not f.Visible)
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                   If f.Modal AndAlso f.Visible AndAlso Not done.Contains(f) Then
                                       done.Add(f)
                                       Dim fi As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       If fi IsNot Nothing Then msgs.Add(CStr(fi.GetValue(f)))
                                       Try
                                           If todo.Count > 0 Then todo.Dequeue()(f) Else f.Close()
                                       Catch ex As Exception
                                           Console.Error.WriteLine(ex)
                                           f.Close()
                                       End Try
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Messages = msgs
    End Sub

    ' Answers
    Public ReadOnly Ok As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK
    Public ReadOnly Yes As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Yes
    Public ReadOnly No As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.No

    ' Picks the row whose first column is strCD in a lookup's list, with Enter.
    Function Pick(strCD As String) As Action(Of Form)
        Return Sub(f)
                   Dim lvw As ListView = Find(Of ListView)(f)
                   Dim item As ListViewItem = lvw.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = strCD)
                   lvw.SelectedItems.Clear()
                   item.Selected = True
                   item.Focused = True
                   Press(lvw, Keys.Enter)
               End Sub
    End Function

    ' Types into the dialog's first text box, then Enter.
    Function Type(strText As String, ParamArray more() As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   Dim txt As TextBox = Find(Of TextBox)(f)
                   txt.Text = strText
                   Press(txt, Keys.Enter)
                   For Each a As Action(Of Form) In more
                       a(f)
                   Next
               End Sub
    End Function

    Function Find(Of T As Control)(parent As Control) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Return DirectCast(c, T)
            Dim inner As T = Find(Of T)(c)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function
End Module
