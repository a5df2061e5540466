Imports GrapeCity.Win.ElTabelle

' A test that starts the main form and works in its grid.
Public MustInherit Class FormTest
    Implements IDisposable

    Protected frm As frmOT0310
    Protected g As MultiRowSheet
    Protected ed As TextBox

    Protected Sub New()
        ResetSettings()
        Start()
    End Sub

    Protected Sub Start()
        frm = StartForm()
        g = frm.mrsMEISAI
        frm.ActiveControl = g
        ed = Find(Of TextBox)(g)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        frm.Close()
        frm.Dispose()
    End Sub

    ' Types into the active cell and leaves it with Enter.
    Protected Sub Typed(strText As String, ParamArray answers() As Action(Of Form))
        ed.Text = strText
        Press(ed, Keys.Enter, answers)
    End Sub

    ' Pixel height of record r's JAN cell (second line, first column), also used for its row header.
    Protected Shared Function JanY(r As Integer) As Integer
        Return 40 + 44 * r + 30
    End Function
End Class
