''' <summary>
''' The rules that the search rests on: which sequence before the caret it reads, how it matches
''' the tables, and the caret at the start.
''' </summary>
Public Class RuleTests

    <Theory>
    <InlineData("9F4B", "9F4B", "MJ030060")>
    <InlineData("29E3D", "29E3D", "MJ055217")>
    <InlineData("845B_E0102", "845B", "MJ022335")>
    <InlineData("29E3D_E0103", "29E3D", "MJ055216")>
    <InlineData("304B_3099", "304B", "DK000001")>
    <InlineData("1B09E_309A", "1B09E", "DK000006")>
    Sub Search_ReadsTheWholeSequenceBeforeTheCaret(code As String, base As String, mj As String)
        Using f = Start()
            Dim tb = Type(f, "あ" & U(code))
            Press(f, "BT_TextIVSSearch")
            Assert.Equal({code, base, mj}, {Text(f, "TB_Unicode"), Text(f, "TB_BaseCode"), Text(f, "TB_MJNumber")})
            Assert.Equal({1, U(code).Length}, {tb.SelectionStart, tb.SelectionLength})
        End Using
    End Sub

    <Fact>
    Sub Search_MatchesTheWholeBaseCode()
        Using f = Start()
            ' U+1B09 is the start of U+1B09E, which the tables hold with two (han)dakuten rows.
            Type(f, U("1B09"))
            Press(f, "BT_TextIVSSearch")
            Assert.Equal("0", Text(f, "TB_Count"))
            Type(f, U("1B09E"))
            Press(f, "BT_TextIVSSearch")
            Assert.Equal("3", Text(f, "TB_Count"))
        End Using
    End Sub

    <Fact>
    Sub CaretAtTheStart_SaysSo_AndLeavesTheTextAlone()
        Using f = Start()
            Dim tb = Find(Of TextBox)(f, "TB_Main")
            Dim before = tb.Text
            For Each button In {"BT_TextIVSSearch", "BT_IVSToMJNum"}
                tb.Select(0, 0)
                Assert.Equal({"カーソルは文字の右側に置きます。"}, Run(Sub() Press(f, button)))
                Assert.Equal(before, tb.Text)
            Next
        End Using
    End Sub
End Class
