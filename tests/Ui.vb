Imports System.Reflection

' The forms share one X display and one message queue, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms as a user does: finds controls by name, raises the events that the mouse
''' raises, and closes each message box that comes up, keeping its text.
''' </summary>
Module Ui

    ''' <summary>
    ''' Creates and shows Form1, with a Watch that lasts as long as the form.
    ''' </summary>
    Function Start() As Form1
        Dim f As New Form1()
        Dim closer = Watch()
        AddHandler f.Disposed, Sub() closer.Dispose()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private ReadOnly Boxes As New List(Of String)

    ''' <summary>
    ''' Starts a timer that closes every message box (they are modal) and keeps its text, so that
    ''' no test waits on one.
    ''' </summary>
    Function Watch() As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each box In Application.OpenForms.OfType(Of Form).Where(Function(o) o.GetType().Name = "MessageBoxForm").ToList()
                    Boxes.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    box.Close()
                Next
            End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Runs action and returns the texts of the message boxes that a Watch closed meanwhile.
    ''' </summary>
    Function Run(action As Action) As List(Of String)
        Boxes.Clear()
        action()
        Application.DoEvents()
        Return Boxes.ToList()
    End Function

    Function Find(Of T As Control)(f As Control, name As String) As T
        Return DirectCast(f.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' Calls a control's protected On… method or WndProc, as the mouse does.
    ''' </summary>
    Sub Raise(c As Control, method As String, e As Object)
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Sub Click(glyph As Label)
        Raise(glyph, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ''' <summary>
    ''' The glyph cell of row r of the table that 検索 fills.
    ''' </summary>
    Function Glyph(f As Form1, r As Integer) As Label
        Return DirectCast(Find(Of TableLayoutPanel)(f, "TableLayoutPanel1").GetControlFromPosition(0, r), Label)
    End Function

    Function Yellow(f As Form1) As Integer()
        Dim n = CInt(Find(Of TextBox)(f, "TB_Count").Text)
        Return Enumerable.Range(0, n).Where(Function(r) Glyph(f, r).BackColor = Color.Yellow).ToArray()
    End Function

    Function Text(f As Form1, name As String) As String
        Return Find(Of Control)(f, name).Text
    End Function

    Sub Press(f As Form, name As String)
        Find(Of Button)(f, name).PerformClick()
    End Sub

    ''' <summary>
    ''' The text of a code as the program writes it, such as "845B_E0102".
    ''' </summary>
    Function U(code As String) As String
        Return String.Concat(code.Split("_"c).Select(Function(c) Char.ConvertFromUtf32(Convert.ToInt32(c, 16))))
    End Function

    ''' <summary>
    ''' Puts text in TB_Main with the caret after it, as typing does.
    ''' </summary>
    Function Type(f As Form1, s As String) As TextBox
        Dim tb = Find(Of TextBox)(f, "TB_Main")
        tb.Text = s
        tb.SelectionStart = s.Length
        Return tb
    End Function
End Module
