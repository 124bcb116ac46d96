Imports System.IO

''' <summary>
''' One test for each job of the program, through Form1 and Form_Version as the program joins them.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Each code above U+FFFF takes two UTF-16 chars, so the lengths are 2, 3, 3, 1, 3 and 3, which
    ''' makes 15 in all; 齋 ends at index 9, and the last sequence, 845B plus E0102, spans the final
    ''' 3 chars.
    ''' </summary>
    Shared ReadOnly Sample As String = U("29E3D") & U("82A6_E0104") & U("85E4_E0104") & U("9F4B") & U("5584_E0103") & U("845B_E0102")
    ''' <summary>The sample text without its last character, 葛 with E0102.</summary>
    Shared ReadOnly Before As String = Sample.Substring(0, Sample.Length - 3)

    ''' <summary>
    ''' Runs the real entry point on the test thread, so its message loop blocks until ExitThread is
    ''' called from the timer.
    ''' </summary>
    <Fact>
    Sub Start_OpensForm1WithTheSampleText_AndTheUsageTextOnTop()
        ' What the main window shows once the program's own Main has opened it.
        Dim seen As String() = Nothing
        ' Polls every 200 ms, because Main only returns after the loop ends and nothing can be
        ' read from outside it.
        Dim look As New Timer With {.Interval = 200}
        AddHandler look.Tick,
            Sub()
                ' A message box open during Load (closed by Watch) is waited out.
                Dim f = Application.OpenForms.OfType(Of Form1).FirstOrDefault()
                ' A second open form means a message box is still up, so the check is put off to
                ' the next tick.
                If f Is Nothing OrElse Application.OpenForms.Count > 1 Then Return
                look.Stop()
                Dim tb = Find(Of TextBox)(f, "TB_Main")
                ' LBPCreate renames LB_Manual when it moves it into Panel1.
                Dim manual = Find(Of Label)(f, "LabelProcessA")
                ' Reads everything before ending the loop, since the form may be gone once Main
                ' returns.
                seen = {tb.Text, CStr(tb.SelectionStart), manual.Parent.Name, CStr(manual.Parent.Controls.GetChildIndex(manual)),
                        CStr(manual.Text.Contains("検索")), Text(f, "LLabel_Version"), Text(f, "BT_TextIVSSearch"), Text(f, "BT_End")}
                Application.ExitThread()
            End Sub
        look.Start()
        Dim boxes As List(Of String)
        Using Watch()
            ' Run clears the shared box list first, so only boxes closed while Main ran are
            ' counted.
            boxes = Run(Sub() GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
        End Using
        look.Dispose()
        Assert.Empty(boxes)
        ' SelectionStart equals Sample.Length (15), so the caret starts at the end of the text.
        Assert.Equal({Sample, CStr(Sample.Length), "Panel1", "0", "True", "バージョン情報", "検索", "終了"}, seen)
    End Sub

    <Fact>
    Sub Search_ListsEveryVariantOfTheBase_AndMarksTheCursorsRow()
        ' With the caret at the end, the search reads 845B_E0102, the last sequence.
        Using f = Start()
            Press(f, "BT_TextIVSSearch")
            Assert.Equal({"845B_E0102", "MJ022335", "845B", "9"},
                         {Text(f, "TB_Unicode"), Text(f, "TB_MJNumber"), Text(f, "TB_BaseCode"), Text(f, "TB_Count")})
            ' The plain base sits at row 3, between E0102 and E0104, and E0103 has no row of its
            ' own.
            Assert.Equal({"845B_E0100", "845B_E0101", "845B_E0102", "845B", "845B_E0104", "845B_E0105", "845B_E0106", "845B_E0107", "845B_E0108"}.Select(AddressOf U),
                         Enumerable.Range(0, 9).Select(Function(r) Glyph(f, r).Text))
            Dim table = Find(Of TableLayoutPanel)(f, "TableLayoutPanel1")
            ' Column 1 of row 3 holds three lines, each starting with a space, and ends with
            ' 845B_E0103.
            Assert.Equal(" MJ022336" & vbCrLf & " U+845B" & vbCrLf & " 845B_E0103", table.GetControlFromPosition(1, 3).Text)
            ' Row 2 is marked because it holds E0102, the sequence before the caret.
            Assert.Equal({2}, Yellow(f))
        End Using
    End Sub

    <Fact>
    Sub LeftClick_ReplacesTheSelectedSequence_AndAgainOnTheNextClick()
        Using f = Start()
            Press(f, "BT_TextIVSSearch")
            Dim tb = Find(Of TextBox)(f, "TB_Main")
            ' A left click replaces the selected sequence and leaves the new one selected.
            Click(Glyph(f, 0))
            Assert.Equal(Before & U("845B_E0100"), tb.Text)
            Assert.Equal(U("845B_E0100"), tb.SelectedText)
            Assert.Equal(U("845B_E0100"), Text(f, "TB_ClickCharacter"))
            Assert.Equal({0}, Yellow(f))
            ' The second click replaces the 3-char E0100 sequence selected by the first click with
            ' 1-char 葛, so the text becomes Before plus 葛.
            Click(Glyph(f, 3))
            Assert.Equal(Before & "葛", tb.Text)
            Assert.Equal("葛", tb.SelectedText)
            Assert.Equal({3}, Yellow(f))
        End Using
    End Sub

    <Fact>
    Sub DoubleClick_KeepsTheVariant_AndCollapsesTheSelection()
        Using f = Start()
            Press(f, "BT_TextIVSSearch")
            Dim tb = Find(Of TextBox)(f, "TB_Main")
            ' A double-click raises MouseDown twice before DoubleClick.
            Click(Glyph(f, 1))
            ' Each click replaces the selection with the same E0101 sequence, so the text is
            ' unchanged after the second one.
            Click(Glyph(f, 1))
            Raise(Glyph(f, 1), "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(Before & U("845B_E0101"), tb.Text)
            ' The double-click keeps the variant and puts the caret at the end of it, with no
            ' selection.
            Assert.Equal(0, tb.SelectionLength)
        End Using
    End Sub

    <Fact>
    Sub CopyFromTheMenu_PutsTheVariantOnTheClipboard()
        Using f = Start()
            Press(f, "BT_TextIVSSearch")
            Dim g = Glyph(f, 1)
            ' Releasing the right button sends WM_CONTEXTMENU, which opens the glyph's menu.
            Raise(g, "WndProc", Message.Create(g.Handle, &H7B, g.Handle, New IntPtr(-1)))
            ' A message box confirms the copy, and Watch closes it.
            Dim boxes = Run(Sub() g.ContextMenuStrip.Items("TSM_CharacterCopy").PerformClick())
            Assert.Equal({"コピーしました。"}, boxes)
            Assert.Equal(U("845B_E0101"), Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Sub UnicodeToMJNum_LooksUpUcsForAPlainCode_IvsForAJoinedOne()
        Using f = Start()
            ' A plain code is looked up in the UCS column and a joined one in the IVS column. The
            ' third case checks the value written for a selector with no row of its own.
            For Each c In {({"845B", "MJ022336"}), ({"845B_E0102", "MJ022335"}), ({"845B_E01EF", "MJ999999"})}
                Find(Of TextBox)(f, "TB_Unicode").Text = c(0)
                Press(f, "BT_UnicodeToMJNum")
                Assert.Equal(c(1), Text(f, "TB_MJNumber"))
            Next
        End Using
    End Sub

    <Fact>
    Sub IVSToMJNum_ReadsTheSequenceAgain_AndLooksUpOnlyTheIvsColumn()
        Using f = Start()
            ' Reads the sequence before the caret again instead of using TB_Unicode.
            Press(f, "BT_IVSToMJNum")
            Assert.Equal({"845B_E0102", "MJ022335"}, {Text(f, "TB_Unicode"), Text(f, "TB_MJNumber")})
            ' 齋 alone has no IVS of its own, only a UCS.
            Find(Of TextBox)(f, "TB_Main").Select(9, 0)
            Press(f, "BT_IVSToMJNum")
            ' The search maps 9F4B to MJ030060, but here only the IVS column is read, so the
            ' result differs.
            Assert.Equal({"9F4B", "MJ999999"}, {Text(f, "TB_Unicode"), Text(f, "TB_MJNumber")})
        End Using
    End Sub

    <Fact>
    Sub VersionInfo_ShowsTheAboutBox_OpensTheHomePage_AndCloses()
        Using f = Start()
            Dim link = Find(Of LinkLabel)(f, "LLabel_Version")
            Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
            Dim about = Application.OpenForms.OfType(Of Form_Version).Single()
            Assert.Equal("異体字入力ツール (カーソル前の文字情報) 1.01 について", about.Text)
            Assert.NotNull(Find(Of PictureBox)(about, "PictureBox1").Image)
            Assert.Equal("info@sample-home.example", Find(Of Label)(about, "Label4").Text)

            ' stubs/xdg-open stands in for the browser and records the URL it is given.
            Dim log = Path.GetTempFileName()
            ' The stubs folder sits four levels above the test output folder.
            Dim stubs = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
            ' Puts the stub ahead of any real xdg-open, using the Unix ':' separator.
            Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
            Environment.SetEnvironmentVariable("XDG_OPEN_LOG", log)
            Dim home = Find(Of LinkLabel)(about, "LL_HomePage")
            ' Following the link must raise no message box.
            Assert.Empty(Run(Sub() Raise(home, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(home.Links(0)))))
            Dim waited = Stopwatch.StartNew()
            ' The browser is started as a separate process, so the empty temp file is polled for
            ' up to 10 s until the stub writes to it.
            While File.ReadAllText(log) = "" AndAlso waited.ElapsedMilliseconds < 10000
                Threading.Thread.Sleep(100)
            End While
            Assert.Equal("http://www.sample-home.example/" & vbLf, File.ReadAllText(log))

            Press(about, "BT_Close")
            Assert.True(about.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub End_ClosesEveryWindow_AndEndsTheMessageLoop()
        ' Not wrapped in Using, because the form is closed inside Application.Run below.
        Dim f = Start()
        Dim link = Find(Of LinkLabel)(f, "LLabel_Version")
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
        Dim allClosed = False
        ' The timer only fires once Application.Run is pumping messages, so 終了 is pressed from
        ' inside the loop.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Press(f, "BT_End")
                               ' Checked before the fallback Close, so a leftover window,
                               ' including the about box, shows up as false.
                               allClosed = Application.OpenForms.Count = 0
                               ' Ends the loop below even when 終了 did nothing.
                               If Not f.IsDisposed Then f.Close()
                           End Sub
        t.Start()
        Application.Run(f)
        t.Dispose()
        Assert.True(allClosed)
    End Sub

    <Fact>
    Sub Hover_FocusesTheMainTextOrTheSearchButton()
        Using f = Start()
            Dim search = Find(Of Button)(f, "BT_TextIVSSearch")
            Dim tb = Find(Of TextBox)(f, "TB_Main")
            ' Hovering over the button gives it focus, and leaving the button returns focus to
            ' TB_Main.
            Raise(search, "OnMouseHover", EventArgs.Empty)
            Assert.Same(search, f.ActiveControl)
            Raise(search, "OnMouseLeave", EventArgs.Empty)
            Assert.Same(tb, f.ActiveControl)
            ' Moves focus away first, so the last check shows that hovering over TB_Main takes it
            ' back.
            search.Select()
            Raise(tb, "OnMouseHover", EventArgs.Empty)
            Assert.Same(tb, f.ActiveControl)
        End Using
    End Sub
End Class
