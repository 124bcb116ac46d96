' Looks up the character just before the caret in a text box, finds every record that shares its
' base code, and lets the user swap in one of those variants. At load, four text tables are parsed
' into two record arrays that share one row index. A search then runs Cursor_Unicode to read and
' select the code units behind the caret, and UnicodeToMJNumber to find the number of that exact
' sequence. UnicodeIVSSearch then fills the parallel mj* arrays with every record sharing the base
' code. AddRowsToTable_IVS turns those arrays into a two-column grid of labels, and clicking a
' glyph label writes that glyph over the selection Cursor_Unicode left in TB_Main. Codes pass
' between the steps as upper-case hex strings, with the parts of a sequence joined by underscores.
Imports System.Text
Imports System.Linq

Imports System.ComponentModel

Public Class Form1

    ''' <summary>
    ''' Count of records loaded so far, and the slot the next loader writes to; each loader advances
    ''' it once per record it stores.
    ''' </summary>
    Private index As Integer = 0

    ''' <summary>
    ''' One record from the tables: its id, its number and its code fields. dicUnicode joins the UCS
    ''' and IVS fields as UCS_:U+IVS, so that one Like pattern can find a base code in either part.
    ''' </summary>
    Private Class MJGJ
        Public dicID As String
        Public dicMJ As String
        Public dicUnicode As String
        Public dicUCS As String
        Public dicIVS As String
        Public dicKoseki As String
        Public dicJuuki As String
        Public Sub New(ByVal id As String,
                       ByVal mj As String,
                       ByVal unicode As String,
                       ByVal ucs As String,
                       ByVal ivs As String,
                       ByVal koseki As String,
                       ByVal juuki As String)
            dicID = id
            dicMJ = mj
            dicUnicode = unicode
            dicUCS = ucs
            dicIVS = ivs
            dicKoseki = koseki
            dicJuuki = juuki
        End Sub
    End Class

    ''' <summary>
    ''' Filled at load by the four loaders, then searched by UnicodeIVSSearch and by the two number
    ''' lookups.
    ''' </summary>
    Private arrayMJGJ() As MJGJ

    ''' <summary>
    ''' Radical, stroke and reading data for the record held in the arrayMJGJ slot with the same
    ''' index. The stroke count is kept twice: as text wrapped in underscores and as an Integer,
    ''' which is zero when the field is blank.
    ''' </summary>
    Private Class BushuKakuYomi
        Public dicID As String
        Public dicMJ As String
        Public dicUCS As String
        Public dicIVS As String
        Public dicBushu As String
        Public dicSoukaku As String
        Public dicYomi As String
        Public dicIntSoukaku As Integer

        Public Sub New(ByVal id As String,
                       ByVal mj As String,
                       ByVal ucs As String,
                       ByVal ivs As String,
                       ByVal bushu As String,
                       ByVal soukaku As String,
                       ByVal yomi As String,
                       ByVal intkaku As Integer)
            dicID = id
            dicMJ = mj
            dicUCS = ucs
            dicIVS = ivs
            dicBushu = bushu
            dicSoukaku = soukaku
            dicYomi = yomi
            dicIntSoukaku = intkaku
        End Sub
    End Class

    ''' <summary>
    ''' Grown and trimmed in step with arrayMJGJ, so the two arrays always share row numbers.
    ''' </summary>
    Private arrayBushuKakuYomi() As BushuKakuYomi

    ''' <summary>
    ''' Number of rows found by the last search; it decides how many table rows are built.
    ''' </summary>
    Dim intSearchCount As Integer = 0
    ''' <summary>
    ''' Number found for the exact sequence at the caret; the result row with the same number is
    ''' drawn highlighted.
    ''' </summary>
    Dim MJGJNumber As String = ""
    ''' <summary>
    ''' Font for the main text box and for every glyph and info label built later.
    ''' </summary>
    Dim strFontName As String = "DWPI明朝"

    ''' <summary>
    ''' Parallel result arrays: slot i of each holds one field of the i-th record found by
    ''' UnicodeIVSSearch, and the label named Label plus i reads slot i back.
    ''' </summary>
    Dim mjID() As String
    Dim mjUnicode() As String
    Dim mjMJ() As String
    Dim mjKoseki() As String
    Dim mjJuuki() As String
    Dim mjUCS() As String
    Dim mjIVS() As String
    ''' <summary>
    ''' Display text of each result, built from its UCS codes or, when it has none, from its IVS
    ''' codes.
    ''' </summary>
    Dim mjChar() As String

    ''' <summary>
    ''' Reset to two slots by each caret scan; only slot 0 is ever written, because count is set to
    ''' zero first.
    ''' </summary>
    Dim arrayCharacter() As String
    Dim arrayUnicode() As String
    Dim arrayMJNumber() As String
    Dim arrayStart() As Integer
    Dim arrayEnd() As Integer
    Dim intEndPoint As Integer = 0
    Dim count As Integer = 0
    ''' <summary>
    ''' Start of the selection Cursor_Unicode left in TB_Main and its length in UTF-16 units;
    ''' LA_Click compares the caret with the start.
    ''' </summary>
    Dim intMainStart As Integer = 0
    Dim intMainLength As Integer = 0
    ''' <summary>
    ''' Glyph labels for the left column and info labels for the right column, one of each per
    ''' result row.
    ''' </summary>
    Dim LA() As Label
    Dim LB() As Label
    ''' <summary>
    ''' LA_T is the label clicked last and LA_L the one currently drawn yellow, so its colour can be
    ''' reset on the next click.
    ''' </summary>
    Dim LA_T As Label
    Dim LA_L As Label
    Dim intStart As Integer = 0


    ''' <summary>
    ''' Row of the glyph label a context menu was opened on; TSM_CharacterCopy_Click copies the
    ''' character of that row.
    ''' </summary>
    Dim intTargetLabelIndex As Integer

    ''' <summary>
    ''' Records must be loaded before any search can run. The grid and the usage label are set up
    ''' next, and the caret is placed at the end of TB_Main so that a search can start at once.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ''まず、MJとGJ602を分離
            MJGJSplit_N()

            TableLayoutPanel_Create()

            LBPCreate()


            BT_TextIVSSearch.ForeColor = Color.DarkRed

            Me.TopMost = True

            With TB_Main
                .Font = New System.Drawing.Font(strFontName, 28.0, FontStyle.Regular)

                ' With the caret after the last character, Cursor_Unicode has a character to read.
                .SelectionStart = .TextLength
                .Select()
                .Focus()

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets up the usage text inside Panel1; it stays visible until the first search clears Panel1.
    ''' </summary>
    Private Sub LBPCreate()

        Try
            With LB_Manual
                .Name = "LabelProcessA"
                .Size = New Size(480, 590)
                .TextAlign = ContentAlignment.TopLeft
                .BackColor = .BackColor
                .BorderStyle = BorderStyle.None

                .AutoSize = True
                .Font = New Font("Yu Gothic UI", 9.2!, System.Drawing.FontStyle.Regular)
                .ForeColor = Color.DarkGreen
                .Cursor = System.Windows.Forms.Cursors.Default
                .Enabled = True
            End With

            Me.Panel1.Controls.Add(LB_Manual)
            ' The emptied TableLayoutPanel1 would otherwise cover the usage text.
            LB_Manual.BringToFront()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Two fixed columns, 132 pixels for the glyph and 264 for the info text. The table grows and
    ''' shrinks with its rows, and Panel1 scrolls once they overflow it.
    ''' </summary>
    Private Sub TableLayoutPanel_Create()
        Try
            Panel1.AutoScroll = True

            With TableLayoutPanel1
                .ColumnCount = 2
                .RowCount = 0
                .AutoSize = True
                ' GrowAndShrink, together with docking at the top, lets the table's height follow
                ' the number of rows, which is what gives Panel1 something to scroll.
                .AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
                .Dock = System.Windows.Forms.DockStyle.Top

                TableLayoutPanel1.ColumnStyles.Clear()

                For i As Integer = 1 To 2
                    If i = 1 Then
                        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(
                                                        System.Windows.Forms.SizeType.Absolute, 132))
                    Else
                        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(
                                                        System.Windows.Forms.SizeType.Absolute, 264))
                    End If
                Next

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The four loaders run in a fixed order. MJSplit_N must come first, because it creates both
    ''' arrays with ReDim, while the other three grow them with ReDim Preserve.
    ''' </summary>
    Private Sub MJGJSplit_N()
        Try
            '総称文字
            '旧字

            ''まず、MJとGJ602を分離（GJとMJ一つの動的配列に連結）
            MJSplit_N()

            ''次、MJとGJ-MJIH62に分離（GJとMJ一つの動的配列に連結）
            KanaSplit_N()

            ''次、MJとGJ-前項にMJDakutenに分離（GJとMJ一つの動的配列に連結）
            DakutenSplit_N()

            ''次、MJとGJ1組に分離（GJとMJ一つの動的配列に連結）
            GJSplit_N()

            ' Every loader writes at index, so the rows 0 to index - 1 are filled; the slots after
            ' them, left by a record that stopped a table, are dropped.
            ReDim Preserve arrayMJGJ(0 To index - 1)
            ReDim Preserve arrayBushuKakuYomi(0 To index - 1)

            Exit Sub

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Drops carriage returns, splits the table text on slashes into records and each record on
    ''' commas into fields, and fills both arrays at the shared index.
    ''' </summary>
    Private Sub MJSplit_N()
        Try
            Dim strSplit() As String = MJ602_N.TextData.Replace(vbCr, "").Split("/")

            ' Creates both arrays sized to this table's record count, discarding anything loaded
            ' before.
            ReDim arrayMJGJ(0 To strSplit.Length - 1)

            ReDim arrayBushuKakuYomi(0 To strSplit.Length - 1)

            ' Example: with field 2 as U+6C38 and field 3 as 6C38_E0100, dicUnicode becomes
            ' U+6C38_:U+6C38_E0100, and a search for U+6C38_ finds the text in both halves.
            For j As Integer = 0 To strSplit.Length - 1

                ' Each record needs at least 13 fields or indexing throws, and the Try then stops
                ' this table at that record; MJGJSplit_N drops the slots left unfilled, so the rows
                ' before it stay searchable. Field 6 is not read.
                Dim strArray() As String = strSplit(j).Split(",")

                'MJ IDS
                arrayMJGJ(index) = New MJGJ(strArray(0),
                        strArray(1),
                        strArray(2) & "_:U+" & strArray(3),
                        strArray(2), strArray(3), strArray(4),
                        strArray(5))

                'MJ 部首、画数、読み
                Dim strBushu As String = "_" & strArray(7) & "_" & strArray(8) & "_" & strArray(9) & "_" & strArray(10) & "_"
                ' Readings separated by ・ become underscore-separated, and the whole reading list
                ' and the stroke count are wrapped in underscores, so every item sits between two
                ' underscores. The radicals from fields 7 to 10 get the same shape, e.g.
                ' _a_b_c_d_.
                Dim strYomi As String = strArray(12).Replace("・", "_")
                Dim intKaku As Integer = 0

                ' A blank stroke field is stored as _0_ and 0. Any other text goes through CInt,
                ' and text that is not a number throws, which ends this table's loading at that
                ' record.
                If strArray(11) = "" Then
                    strArray(11) = "0"
                    intKaku = 0
                Else
                    intKaku = CInt(strArray(11))
                End If
                arrayBushuKakuYomi(index) = New BushuKakuYomi(strArray(0),
                        strArray(1),
                        strArray(2),
                        strArray(3),
                         strBushu,
                         "_" & strArray(11) & "_",
                         "_" & strYomi & "_",
                         intKaku)

                ' Advanced only after both arrays hold the record. A record that throws part-way
                ' is therefore left uncounted, and the next loader writes over its slot.
                index += 1
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Appends the second table to both arrays, using the same field layout and the same rules as
    ''' MJSplit_N.
    ''' </summary>
    Private Sub KanaSplit_N()
        Try
            Dim strSplit() As String = MJIH_N.TextData.Replace(vbCr, "").Split("/")

            ' The new upper bound is the old length plus this table's record count minus one, so
            ' the array grows by exactly that count. Writing still starts at index, so the rows
            ' stay contiguous even when an earlier table stopped short.
            ReDim Preserve arrayMJGJ(0 To UBound(arrayMJGJ) + 1 + strSplit.Length - 1)

            ReDim Preserve arrayBushuKakuYomi(0 To UBound(arrayBushuKakuYomi) + 1 + strSplit.Length - 1)

            For j As Integer = 0 To strSplit.Length - 1

                Dim strArray() As String = strSplit(j).Split(",")

                'MJ IDS
                arrayMJGJ(index) = New MJGJ(strArray(0),
                        strArray(1),
                        strArray(2) & "_:U+" & strArray(3),
                        strArray(2), strArray(3), strArray(4),
                        strArray(5))

                'MJ 部首、画数、読み
                Dim strBushu As String = "_" & strArray(7) & "_" & strArray(8) & "_" & strArray(9) & "_" & strArray(10) & "_"
                Dim strYomi As String = strArray(12).Replace("・", "_")
                Dim intKaku As Integer = 0

                If strArray(11) = "" Then
                    strArray(11) = "0"
                    intKaku = 0
                Else
                    intKaku = CInt(strArray(11))
                End If
                arrayBushuKakuYomi(index) = New BushuKakuYomi(strArray(0),
                        strArray(1),
                        strArray(2),
                        strArray(3),
                         strBushu,
                         "_" & strArray(11) & "_",
                         "_" & strYomi & "_",
                         intKaku)

                index += 1
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Appends the third table in the same way as KanaSplit_N.
    ''' </summary>
    Private Sub DakutenSplit_N()
        Try
            Dim strSplit() As String = DAKUTEN_N.TextData.Replace(vbCr, "").Split("/")

            ' Grows by this table's record count, as in KanaSplit_N.
            ReDim Preserve arrayMJGJ(0 To UBound(arrayMJGJ) + 1 + strSplit.Length - 1)

            ReDim Preserve arrayBushuKakuYomi(0 To UBound(arrayBushuKakuYomi) + 1 + strSplit.Length - 1)

            For j As Integer = 0 To strSplit.Length - 1

                Dim strArray() As String = strSplit(j).Split(",")

                'MJ IDS
                arrayMJGJ(index) = New MJGJ(strArray(0),
                        strArray(1),
                        strArray(2) & "_:U+" & strArray(3),
                        strArray(2), strArray(3), strArray(4),
                        strArray(5))

                'MJ 部首、画数、読み
                Dim strBushu As String = "_" & strArray(7) & "_" & strArray(8) & "_" & strArray(9) & "_" & strArray(10) & "_"
                Dim strYomi As String = strArray(12).Replace("・", "_")
                Dim intKaku As Integer = 0

                If strArray(11) = "" Then
                    strArray(11) = "0"
                    intKaku = 0
                Else
                    intKaku = CInt(strArray(11))
                End If
                arrayBushuKakuYomi(index) = New BushuKakuYomi(strArray(0),
                        strArray(1),
                        strArray(2),
                        strArray(3),
                         strBushu,
                         "_" & strArray(11) & "_",
                         "_" & strYomi & "_",
                         intKaku)

                index += 1
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Appends the fourth and last table; MJGJSplit_N trims both arrays after it returns.
    ''' </summary>
    Private Sub GJSplit_N()
        Try
            Dim strSplit() As String = DWPI_N.TextData.Replace(vbCr, "").Split("/")

            ReDim Preserve arrayMJGJ(0 To UBound(arrayMJGJ) + 1 + strSplit.Length - 1)

            ReDim Preserve arrayBushuKakuYomi(0 To UBound(arrayBushuKakuYomi) + 1 + strSplit.Length - 1)

            For j As Integer = 0 To strSplit.Length - 1

                Dim strArray() As String = strSplit(j).Split(",")

                'MJ IDS
                arrayMJGJ(index) = New MJGJ(strArray(0),
                        strArray(1),
                        strArray(2) & "_:U+" & strArray(3),
                        strArray(2), strArray(3), strArray(4),
                        strArray(5))

                'MJ 部首、画数、読み
                Dim strBushu As String = "_" & strArray(7) & "_" & strArray(8) & "_" & strArray(9) & "_" & strArray(10) & "_"
                Dim strYomi As String = strArray(12).Replace("・", "_")
                Dim intKaku As Integer = 0

                If strArray(11) = "" Then
                    strArray(11) = "0"
                    intKaku = 0
                Else
                    intKaku = CInt(strArray(11))
                End If
                arrayBushuKakuYomi(index) = New BushuKakuYomi(strArray(0),
                        strArray(1),
                        strArray(2),
                        strArray(3),
                         strBushu,
                         "_" & strArray(11) & "_",
                         "_" & strYomi & "_",
                         intKaku)

                index += 1
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Finds every record whose dicUnicode contains the base code and copies the hits, sorted by
    ''' their IVS text, into the mj* arrays. intSearchCount becomes the number copied, and it stays
    ''' zero if anything throws before the end.
    ''' </summary>
    Private Sub UnicodeIVSSearch(ByVal strUnicode As String)
        Try
            intSearchCount = 0

            ' The trailing underscore stops a code from matching a longer one with the same
            ' leading digits: U+6C38_ does not occur in U+6C381_. The field-2 code inside
            ' dicUnicode is always followed by an underscore.
            strUnicode = "U+" & strUnicode & "_"

            ' Like with * on both sides tests for a substring; + and _ are not wildcards in Like,
            ' so they match only themselves.
            Dim varMJIVS = From a In arrayMJGJ
                           Where a.dicUnicode Like "*" & strUnicode & "*"
                           Order By a.dicIVS
                           Select a

            ' Every one of the eight arrays gets one slot per hit; with zero hits the bounds are 0
            ' To -1, which gives empty arrays.
            ReDim mjID(0 To varMJIVS.Count - 1)
            ReDim mjUnicode(0 To varMJIVS.Count - 1)
            ReDim mjMJ(0 To varMJIVS.Count - 1)
            ReDim mjKoseki(0 To varMJIVS.Count - 1)
            ReDim mjJuuki(0 To varMJIVS.Count - 1)
            ReDim mjUCS(0 To varMJIVS.Count - 1)
            ReDim mjIVS(0 To varMJIVS.Count - 1)
            ReDim mjChar(0 To varMJIVS.Count - 1)
            Dim i As Integer = 0

            For Each vmj In varMJIVS
                mjID(i) = vmj.dicID
                mjUnicode(i) = vmj.dicUnicode
                mjMJ(i) = vmj.dicMJ
                mjKoseki(i) = vmj.dicKoseki
                mjJuuki(i) = vmj.dicJuuki
                mjUCS(i) = vmj.dicUCS
                mjIVS(i) = vmj.dicIVS

                '文字表示用文字列の作成 20260326
                Dim strMJChar As String = ""
                ' A UCS value such as U+6C38 loses its first two characters, and the rest is
                ' decoded as space-separated codes. A record with no UCS is drawn from its IVS
                ' codes split on underscores, and a record with neither shows nothing.
                If mjUCS(i) <> "" Then
                    strMJChar = UnicodeToChar(mjUCS(i).Substring(2))
                Else
                    If mjIVS(i) <> "" Then
                        ' Encoding.Unicode is little-endian UTF-16, which matches the byte order
                        ' UnicodeByteData produces.
                        Dim enc As Encoding = Encoding.Unicode
                        Dim barray() As Byte
                        Dim strSubX As String = ""
                        Dim strSplit() As String = mjIVS(i).Split("_"c)
                        For j = 0 To strSplit.Length - 1
                            barray = UnicodeByteData(strSplit(j))
                            strSubX = strSubX & enc.GetString(barray)
                        Next
                        strMJChar = strSubX
                    Else
                        strMJChar = ""
                    End If
                End If

                mjChar(i) = strMJChar

                i = i + 1
            Next

            intSearchCount = i

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Turns space-separated hex codes into one string by decoding each through UnicodeByteData;
    ''' any failure gives an empty string.
    ''' </summary>
    Private Function UnicodeToChar(ByVal strUCS As String) As String
        Try
            Dim enc As Encoding = Encoding.Unicode

            Dim str() As String = strUCS.Split(" "c)
            Dim strX As String = ""

            For i As Integer = 0 To str.Length - 1
                Dim barray As Byte() = UnicodeByteData(str(i))
                strX = strX & enc.GetString(barray)
            Next

            Return strX

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Runs the whole search. Cursor_Unicode reads and selects the sequence before the caret, and
    ''' UnicodeToMJNumber finds the number of that sequence for highlighting. UnicodeIVSSearch then
    ''' collects every record with the same base code, and AddRowsToTable_IVS draws them.
    ''' </summary>
    Private Sub BT_TextIVSSearch_Click(sender As Object, e As EventArgs) Handles BT_TextIVSSearch.Click
        Try

            'カーソル前のUnicode値
            TB_Unicode.Text = Cursor_Unicode()

            'Unicodeに対応する文字図形名を検索
            MJGJNumber = UnicodeToMJNumber()
            TB_MJNumber.Text = MJGJNumber

            ' Only the base code is searched, so a sequence that carries a selector lists every
            ' variant of its base, not only itself.
            Dim strUnicode As String = TB_BaseCode.Text

            If strUnicode <> "" Then
                'strUnicodeは「6C38」、「6C38_DB40DD00」など
                UnicodeIVSSearch(strUnicode)
            Else
                ' With no base code, zero rows are built and the previous grid is cleared.
                intSearchCount = 0
            End If

            TB_Count.Text = intSearchCount.ToString

            AddRowsToTable_IVS(intSearchCount)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the code units just before the caret and works out how many of them form one character
    ''' sequence. It writes the full code to TB_Unicode and the base code to TB_BaseCode, and leaves
    ''' that span selected. It returns the full code, e.g. 6C38 or 6C38_E0100, or an empty string on
    ''' an error.
    ''' </summary>
    Private Function Cursor_Unicode() As String
        Try

            Dim strX As String = ""
            Dim strUnicode As String = ""
            Dim strBaseCode As String = ""
            Dim strSPair As String = ""

            ' Big-endian UTF-16 makes the hex digits come out in code order: 永 gives the bytes 6C
            ' 38 and so the text 6C38.
            Dim enc As Encoding = Encoding.BigEndianUnicode

            With (TB_Main)
                Dim intSelectionStart As Integer = .SelectionStart
                ' At position 0 there is no character before the caret; the base code is cleared
                ' so that no earlier search runs again, and the function ends without a return
                ' value.
                If intSelectionStart = 0 Then
                    MessageBox.Show("カーソルは文字の右側に置きます。", "カーソル位置")
                    TB_BaseCode.Text = ""
                    .Focus()
                    Exit Try
                End If

                Dim intIndex As Integer = 0

                count = 0

                ReDim arrayCharacter(0 To 1)
                ReDim arrayUnicode(0 To 1)
                ReDim arrayMJNumber(0 To 1)
                ReDim arrayStart(0 To 1)
                ReDim arrayEnd(0 To 1)

                Dim strEndPointBaseCode As String = ""

                ' One UTF-16 unit before the caret. Half of a surrogate pair cannot be encoded
                ' alone, so it comes back as FFFD, and that value is how the branches below detect
                ' a pair.
                .Select(intSelectionStart - 1, 1)
                Dim strSelect As String = .SelectedText

                strEndPointBaseCode = Text2CodeBytes(strSelect, enc)

                If strEndPointBaseCode = "FFFD" Then
                    .Select(intSelectionStart - 2, 2)
                    Dim strSelect4 As String = .SelectedText

                    ' The two units before the caret form a pair that begins DB40DD, which
                    ' SPair2Unicode maps into the range E0100 to E01FF. Such a pair is a selector
                    ' that follows a base character.
                    If Text2CodeBytes(strSelect4, enc).IndexOf("DB40DD") = 0 Then

                        strSPair = Text2CodeBytes(strSelect4, enc)

                        ' The unit before the selector is the base. FFFD here means the base is
                        ' itself a surrogate pair, giving four units; otherwise the base is one
                        ' unit, giving three. Example: for 6C38 DB40 DD00 with the caret after
                        ' DD00, the result is 6C38_E0100 with intIndex 3.
                        .Select(intSelectionStart - 3, 1)
                        strX = .SelectedText

                        Dim strBaseCode3 = Text2CodeBytes(strX, enc)

                        If strBaseCode3 = "FFFD" Then
                            .Select(intSelectionStart - 4, 2)
                            strX = .SelectedText

                            Dim strBaseCode4 = Text2CodeBytes(strX, enc)

                            strBaseCode = SPair2Unicode(strBaseCode4)
                            strUnicode = strBaseCode & "_" & SPair2Unicode(strSPair)
                            intIndex = 4

                        Else
                            strBaseCode = strBaseCode3
                            strUnicode = strBaseCode & "_" & SPair2Unicode(strSPair)
                            intIndex = 3
                        End If

                    Else
                        ' Any other pair is a supplementary character with no selector, two units
                        ' long.
                        strSPair = Text2CodeBytes(strSelect4, enc)
                        strUnicode = SPair2Unicode(strSPair)
                        strBaseCode = strUnicode

                        intIndex = 2
                    End If
                ElseIf strEndPointBaseCode = "3099" Or strEndPointBaseCode = "309A" Then
                    .Select(intSelectionStart - 2, 1)
                    Dim strSelect2 As String = .SelectedText
                    Dim strBaseCode2 As String = ""
                    strBaseCode2 = Text2CodeBytes(strSelect2, enc)

                    ' Here the unit before the mark is half of a pair, so the base pair takes the
                    ' two units starting three before the caret, and the sequence is three units
                    ' long.
                    If strBaseCode2.IndexOf("FFFD") = 0 Then

                        .Select(intSelectionStart - 3, 2)
                        Dim strSelect3 As String = .SelectedText
                        Dim str3BaseCode As String = ""
                        str3BaseCode = Text2CodeBytes(strSelect3, enc)

                        strBaseCode = SPair2Unicode(str3BaseCode)
                        strUnicode = strBaseCode & "_" & strEndPointBaseCode
                        intIndex = 3

                    Else
                        strUnicode = strBaseCode2 & "_" & strEndPointBaseCode
                        strBaseCode = strBaseCode2
                        intIndex = 2
                    End If
                Else

                    ' A plain single unit stands for itself and is one unit long.
                    strUnicode = strEndPointBaseCode
                    strBaseCode = strUnicode
                    intIndex = 1

                End If

                TB_Unicode.Text = strUnicode
                TB_BaseCode.Text = strBaseCode

                Dim strCharacter As String = UCSToString(strUnicode)

                ' Only single BMP codes are adjusted: line feed and carriage return show as a
                ' space, and printable ASCII gets a trailing space.
                If strUnicode.Length < 5 Then
                    Dim intCharCode As Integer = Convert.ToInt32(strUnicode, 16)
                    If intCharCode = 10 Or intCharCode = 13 Then
                        strCharacter = " "
                    Else
                        If intCharCode > 31 And intCharCode < 128 Then
                            strCharacter = strCharacter & " "
                        End If
                    End If
                End If

                arrayCharacter(count) = strCharacter
                arrayUnicode(count) = strUnicode
                arrayMJNumber(count) = "MJ012345"
                arrayStart(count) = intSelectionStart
                ' intIndex is the length of the sequence in UTF-16 units, so arrayEnd is the
                ' position where the sequence starts.
                arrayEnd(count) = intSelectionStart - intIndex

                intEndPoint = 0

                count += 1

                ' The span is remembered and selected so that a later LA_Click replaces the whole
                ' sequence, selector included, and not only its last unit.
                intMainStart = arrayEnd(0)
                intMainLength = arrayStart(0) - arrayEnd(0)

                .Select(arrayEnd(0), arrayStart(0) - arrayEnd(0))

                .Focus()

            End With

            Return strUnicode

        Catch ex As Exception
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Performs the same caret scan as Cursor_Unicode, writing TB_Unicode and TB_BaseCode and
    ''' selecting the span. Unlike it, it returns nothing, does not set intMainStart or
    ''' intMainLength, and leaves TB_BaseCode unchanged when the caret is at position 0.
    ''' </summary>
    Private Sub SelectionStart_Unicode()
        Try
            '選択状態ではなく、ポイント状態にUnicode値を求める

            Dim strX As String = ""
            Dim strUnicode As String = ""
            Dim strBaseCode As String = ""
            Dim strSPair As String = ""

            Dim enc As Encoding = Encoding.BigEndianUnicode

            With (TB_Main)
                Dim intSelectionStart As Integer = .SelectionStart
                If intSelectionStart = 0 Then
                    MessageBox.Show("カーソルは文字の右側に置きます。", "カーソル位置")
                    .Focus()
                    Exit Sub
                End If

                Dim intIndex As Integer = 0

                count = 0

                ReDim arrayCharacter(0 To 1)
                ReDim arrayUnicode(0 To 1)
                ReDim arrayMJNumber(0 To 1)
                ReDim arrayStart(0 To 1)
                ReDim arrayEnd(0 To 1)

                Dim strEndPointBaseCode As String = ""

                .Select(intSelectionStart - 1, 1)
                Dim strSelect As String = .SelectedText

                strEndPointBaseCode = Text2CodeBytes(strSelect, enc)

                If strEndPointBaseCode = "FFFD" Then
                    .Select(intSelectionStart - 2, 2)
                    Dim strSelect4 As String = .SelectedText

                    If Text2CodeBytes(strSelect4, enc).IndexOf("DB40DD") = 0 Then

                        strSPair = Text2CodeBytes(strSelect4, enc)

                        .Select(intSelectionStart - 3, 1)
                        strX = .SelectedText

                        Dim strBaseCode3 = Text2CodeBytes(strX, enc)

                        If strBaseCode3 = "FFFD" Then
                            .Select(intSelectionStart - 4, 2)
                            strX = .SelectedText

                            Dim strBaseCode4 = Text2CodeBytes(strX, enc)

                            strBaseCode = SPair2Unicode(strBaseCode4)
                            strUnicode = strBaseCode & "_" & SPair2Unicode(strSPair)
                            intIndex = 4

                        Else
                            strBaseCode = strBaseCode3
                            strUnicode = strBaseCode & "_" & SPair2Unicode(strSPair)
                            intIndex = 3
                        End If

                    Else
                        strSPair = Text2CodeBytes(strSelect4, enc)
                        strUnicode = SPair2Unicode(strSPair)
                        strBaseCode = strUnicode

                        intIndex = 2
                    End If
                ElseIf strEndPointBaseCode = "3099" Or strEndPointBaseCode = "309A" Then
                    .Select(intSelectionStart - 2, 1)
                    Dim strSelect2 As String = .SelectedText
                    Dim strBaseCode2 As String = ""
                    strBaseCode2 = Text2CodeBytes(strSelect2, enc)

                    If strBaseCode2.IndexOf("FFFD") = 0 Then

                        .Select(intSelectionStart - 3, 2)
                        Dim strSelect3 As String = .SelectedText
                        Dim str3BaseCode As String = ""
                        str3BaseCode = Text2CodeBytes(strSelect3, enc)

                        strBaseCode = SPair2Unicode(str3BaseCode)
                        strUnicode = strBaseCode & "_" & strEndPointBaseCode
                        intIndex = 3

                    Else
                        strUnicode = strBaseCode2 & "_" & strEndPointBaseCode
                        strBaseCode = strBaseCode2
                        intIndex = 2
                    End If
                Else

                    strUnicode = strEndPointBaseCode
                    strBaseCode = strUnicode
                    intIndex = 1

                End If

                TB_Unicode.Text = strUnicode
                TB_BaseCode.Text = strBaseCode

                Dim strCharacter As String = UCSToString(strUnicode)

                If strUnicode.Length < 5 Then
                    Dim intCharCode As Integer = Convert.ToInt32(strUnicode, 16)
                    If intCharCode = 10 Or intCharCode = 13 Then
                        strCharacter = " "
                    Else
                        If intCharCode > 31 And intCharCode < 128 Then
                            strCharacter = strCharacter & " "
                        End If
                    End If
                End If

                arrayCharacter(count) = strCharacter
                arrayUnicode(count) = strUnicode
                arrayMJNumber(count) = "MJ012345"
                arrayStart(count) = intSelectionStart
                arrayEnd(count) = intSelectionStart - intIndex

                intEndPoint = 0

                count += 1

                .Select(arrayEnd(0), arrayStart(0) - arrayEnd(0))

                .Focus()

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Encodes the text with the given encoding and writes each byte as two upper-case hex digits.
    ''' With big-endian UTF-16, one unit gives four digits and a pair gives eight; any error gives
    ''' an empty string.
    ''' </summary>
    Private Function Text2CodeBytes(ByVal strX As String, ByVal enc As Encoding) As String
        Try
            Dim strY As String = ""
            Dim strEndpoint As String = ""
            Dim barray() As Byte
            barray = enc.GetBytes(strX)

            For i As Integer = 0 To barray.Length - 1
                ' Padding and then keeping the last two characters makes every byte two digits
                ' wide: the byte 0A becomes 000A and then 0A.
                strEndpoint = "000" & Hex(barray(i))
                strEndpoint = strEndpoint.Substring(strEndpoint.Length - 2, 2)
                strY = strY & strEndpoint
            Next

            Return strY

        Catch ex As Exception
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Combines an eight-digit surrogate pair into its code point, using 55296 (D800) and 56320
    ''' (DC00) as the bases of the two halves. For DB40DD00: (56128 − 55296) × 1024 = 851968, plus
    ''' 56576 − 56320 = 256, plus 65536 gives 917760, returned as E0100. Input shorter than eight
    ''' digits throws in Substring and yields an empty string.
    ''' </summary>
    Private Function SPair2Unicode(ByVal strU As String) As String
        Try
            Dim strHigh As String = strU.Substring(0, 4)
            Dim strLow As String = strU.Substring(4, 4)

            Dim intHigh As Integer = Convert.ToInt32(strHigh, 16)
            Dim intLow As Integer = Convert.ToInt32(strLow, 16)

            Dim intCal As Integer = 65536 + (intHigh - 55296) * 1024 + (intLow - 56320)

            Return Hex(intCal)

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Decodes an underscore-joined list of hex codes, such as 6C38_E0100, into the text it stands
    ''' for, one code at a time through UnicodeByteData.
    ''' </summary>
    Private Function UCSToString(ByVal strUCS As String) As String
        Try

            Dim enc As Encoding = Encoding.Unicode
            Dim strX As String = ""
            Dim str() As String = strUCS.Split("_"c)
            For i As Integer = 0 To str.Length - 1
                Dim barray As Byte() = UnicodeByteData(str(i))
                strX = strX & enc.GetString(barray)
            Next

            If strUCS = "" Then
                Dim barray As Byte() = UnicodeByteData("3013")
                strX = enc.GetString(barray)
            End If

            Return strX

        Catch ex As Exception
            Return ""

        End Try
    End Function

    ''' <summary>
    ''' Converts one hex code into its little-endian UTF-16 bytes for Encoding.Unicode: four digits
    ''' give one unit, and five or six digits give a surrogate pair. Any other length returns the
    ''' one-byte array it started with, and text that is not hex returns Nothing.
    ''' </summary>
    Private Function UnicodeByteData(ByVal strUnicode As String) As Byte()
        Try
            Dim barray(0) As Byte

            Dim intBase As Integer = Convert.ToInt32(strUnicode, 16)

            Select Case strUnicode.Length

                Case 4
                    ' 6C38 gives byte2 = 6C and byte1 = 38, which are stored low byte first as 38
                    ' 6C.
                    Dim byte2 As Integer = Convert.ToInt32(strUnicode.Substring(0, 2), 16)
                    Dim byte1 As Integer = Convert.ToInt32(strUnicode.Substring(2, 2), 16)

                    barray = {
                        Convert.ToByte(byte1), Convert.ToByte(byte2)
                    }


                Case 5, 6
                    Dim intSupplementaryStart As Integer = &H10000
                    Dim intSurrogateRange As Integer = &H400

                    ' For E0100: subtracting 10000 leaves D0100 (852224), and dividing by 400 hex
                    ' (1024) gives a high offset of 832 and a low offset of 256. The halves are
                    ' then DB40 and DD00, and the bytes go out as 40 DB 00 DD.
                    Dim intHighOffset As Integer = Convert.ToInt32(Math.Floor((intBase - intSupplementaryStart) / intSurrogateRange))
                    Dim intLowOffset As Integer = (intBase - intSupplementaryStart) Mod intSurrogateRange

                    Dim byte1 As Integer = (intHighOffset + &HD800) \ 256
                    Dim byte2 As Integer = (intHighOffset + &HD800) Mod 256
                    Dim byte3 As Integer = (intLowOffset + &HDC00) \ 256
                    Dim byte4 As Integer = (intLowOffset + &HDC00) Mod 256

                    barray = {
                        Convert.ToByte(byte2), Convert.ToByte(byte1), Convert.ToByte(byte4), Convert.ToByte(byte3)
                    }
            End Select

            Return barray

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Looks up the number for whatever code TB_Unicode currently holds, without rescanning the
    ''' caret.
    ''' </summary>
    Private Sub BT_UnicodeToMJNum_Click(sender As Object, e As EventArgs) Handles BT_UnicodeToMJNum.Click
        Try
            TB_MJNumber.Text = UnicodeToMJNumber()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A code without an underscore is a single character and is matched against the UCS field with
    ''' a U+ prefix. A code with an underscore is a sequence and is matched against the IVS field as
    ''' it stands.
    ''' </summary>
    Private Function UnicodeToMJNumber() As String
        Try

            Dim strUnicode As String = TB_Unicode.Text
            Dim strMJGJNO As String = ""

            If strUnicode.IndexOf("_") < 0 Then
                strMJGJNO = UCSToMJGJNumberSearch("U+" & strUnicode)
            Else
                strMJGJNO = IVSToMJGJNumberSearch(strUnicode)
            End If

            TB_MJNumber.Text = strMJGJNO

            Return strMJGJNO

        Catch ex As Exception
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Exact match on dicUCS. When several records match, the loop keeps overwriting, so the last
    ''' one in array order wins; no match gives MJ999999.
    ''' </summary>
    Private Function UCSToMJGJNumberSearch(ByVal strUCS As String) As String
        Try
            Dim varMJGJNO = From a In arrayMJGJ
                            Where a.dicUCS = strUCS
                            Select a
            Dim strMJGJ = ""

            For Each x In varMJGJNO
                strMJGJ = x.dicMJ
            Next

            If strMJGJ = "" Then
                strMJGJ = "MJ999999"
            End If

            Return strMJGJ

        Catch ex As Exception
            Return ""

        End Try
    End Function

    ''' <summary>
    ''' Rescans the caret with SelectionStart_Unicode and matches the full code against the IVS
    ''' field only, so a code with no underscore is also matched there as it stands.
    ''' </summary>
    Private Sub BT_IVSToMJNum_Click(sender As Object, e As EventArgs) Handles BT_IVSToMJNum.Click
        Try

            SelectionStart_Unicode()

            Dim strUnicode As String = TB_Unicode.Text

            Dim strIVSNumber As String = IVSToMJGJNumberSearch(strUnicode)
            TB_MJNumber.Text = strIVSNumber

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same last-match-wins rule and the same MJ999999 default as UCSToMJGJNumberSearch,
    ''' but matches on dicIVS.
    ''' </summary>
    Private Function IVSToMJGJNumberSearch(ByVal strIVS As String) As String
        Try
            Dim varIVSNO = From a In arrayMJGJ
                           Where a.dicIVS = strIVS
                           Select a

            Dim strIVSNO As String = ""

            For Each x In varIVSNO
                strIVSNO = x.dicMJ
            Next

            If strIVSNO = "" Then
                strIVSNO = "MJ999999"
            End If

            Return strIVSNO
        Catch ex As Exception
            Return ""

        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the result grid from the mj* arrays: one 110-pixel row per result, with a glyph
    ''' label in column 0 and an info label in column 1. rowCount must not exceed the length of
    ''' those arrays.
    ''' </summary>
    Private Sub AddRowsToTable_IVS(ByVal rowCount As Integer)
        Try
            ' Clearing Panel1 also removes the usage label, so the usage text is gone after the
            ' first search.
            Me.Panel1.Controls.Clear()
            Me.Panel1.Controls.Add(TableLayoutPanel1)

            ' The old labels and the fonts made for them are released, not only removed.
            For k As Integer = TableLayoutPanel1.Controls.Count - 1 To 0 Step -1
                Dim oldFont As Font = TableLayoutPanel1.Controls(k).Font
                TableLayoutPanel1.Controls(k).Dispose()
                oldFont.Dispose()
            Next
            TableLayoutPanel1.Controls.Clear()

            ' Layout is suspended while labels are added, so the table lays itself out once, at
            ' ResumeLayout.
            Me.TableLayoutPanel1.SuspendLayout()

            ReDim LA(0 To rowCount - 1)
            ReDim LB(0 To rowCount - 1)

            For i As Integer = 1 To rowCount
                TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(
                            System.Windows.Forms.SizeType.Absolute, 110))

                For j As Integer = 1 To 2

                    If j = 1 Then

                        ' The row whose number equals the one found for the caret sequence is
                        ' drawn on yellow and remembered in LA_L, so the next click can turn it
                        ' back.
                        If mjMJ(i - 1) = MJGJNumber Then
                            LA(i - 1) = New Label With {
                                .Name = "Label" & (i - 1).ToString(),
                                .Text = mjChar(i - 1),
                                .Font = New System.Drawing.Font(strFontName, 45.0, FontStyle.Regular),
                                .ForeColor = Color.Blue,
                                .BackColor = Color.Yellow,
                                .TextAlign = ContentAlignment.MiddleCenter,
                                .BorderStyle = BorderStyle.FixedSingle,
                                .Dock = System.Windows.Forms.DockStyle.Fill,
                                .Margin = New Padding(0),
                                .ContextMenuStrip = ContextMenuStrip1
                                }
                            TableLayoutPanel1.Controls.Add(LA(i - 1), j - 1, i - 1)
                            LA_L = LA(i - 1)
                        Else
                            LA(i - 1) = New Label With {
                                .Name = "Label" & (i - 1).ToString(),
                                .Text = mjChar(i - 1),
                                .Font = New System.Drawing.Font(strFontName, 45.0, FontStyle.Regular),
                                .ForeColor = Color.Blue,
                                .TextAlign = ContentAlignment.MiddleCenter,
                                .BorderStyle = BorderStyle.FixedSingle,
                                .Dock = System.Windows.Forms.DockStyle.Fill,
                                .Margin = New Padding(0),
                                .ContextMenuStrip = ContextMenuStrip1
                            }
                            TableLayoutPanel1.Controls.Add(LA(i - 1), j - 1, i - 1)
                        End If

                        ' Only glyph labels get handlers and the context menu. Their names Label0,
                        ' Label1 and so on let the handlers recover the row with Substring(5),
                        ' five being the length of Label.
                        AddHandler LA(i - 1).DoubleClick, AddressOf LA_DoubleClick
                        AddHandler LA(i - 1).MouseDown, AddressOf LA_MouseDown

                    Else

                        ' The info label shows the record's number, UCS and IVS on three separate
                        ' rows of text.
                        LB(i - 1) =
                        New System.Windows.Forms.Label() With
                        {.Name = "LabelB" & (i - 1).ToString(),
                        .Text = " " & mjMJ(i - 1) & vbCrLf & " " & mjUCS(i - 1) & vbCrLf & " " & mjIVS(i - 1),
                        .Font = New System.Drawing.Font(strFontName, 12.5!, System.Drawing.FontStyle.Regular),
                        .TextAlign = ContentAlignment.MiddleLeft,
                        .BorderStyle = BorderStyle.FixedSingle,
                        .Dock = System.Windows.Forms.DockStyle.Fill,
                        .Margin = New Padding(0)
                        }
                        TableLayoutPanel1.Controls.Add(LB(i - 1), j - 1, i - 1)

                    End If

                Next
            Next

            Me.TableLayoutPanel1.ResumeLayout()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Moves the yellow highlight to the clicked label, shows its character in TB_ClickCharacter,
    ''' writes the character over TB_Main's selection and then selects what was written. Example:
    ''' after a search on 永 the selection is one unit; picking a row whose glyph is 6C38 plus E0100
    ''' inserts three units and selects them, so clicking another row swaps the variant again.
    ''' </summary>
    Private Sub LA_Click(ByVal sender As Object, ByVal e As EventArgs)

        Try

            If Not (LA_L Is Nothing) Then
                ' BackColor here is the form's own colour.
                LA_L.BackColor = BackColor
            End If

            LA_T = DirectCast(sender, Label)

            ' This local index hides the form's record counter; it holds the row number taken from
            ' the label name.
            Dim index As Integer = System.Convert.ToInt32(LA_T.Name.Substring(5))
            If Not (LA_T Is Nothing) Then
                LA_T.BackColor = Color.Yellow
                LA_L = LA_T
            End If

            TB_ClickCharacter.Text = mjChar(index)

            With TB_Main
                ' SelectionStart is read before the text is replaced, so it remains the start of
                ' the inserted glyph.
                Dim intStart As Integer = .SelectionStart

                If intStart = intMainStart Then
                    .SelectedText = mjChar(index)
                    .SelectionStart = intStart
                    .SelectionLength = mjChar(index).Length
                Else
                    .SelectedText = mjChar(index)
                    .SelectionStart = intStart
                    .SelectionLength = mjChar(index).Length
                End If

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the left button picks a glyph; the right button is left to the context menu.
    ''' </summary>
    Private Sub LA_MouseDown(sender As Object, e As MouseEventArgs)
        Try
            '左ボタンクリックで、文字を選択して入力
            If e.Button = MouseButtons.Left Then
                LA_Click(sender, EventArgs.Empty)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Collapses TB_Main's selection to its start, so the glyph inserted by the preceding MouseDown
    ''' stays in the text but is no longer selected.
    ''' </summary>
    Private Sub LA_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Dim index As Integer = System.Convert.ToInt32(DirectCast(sender, Label).Name.Substring(5))

            With TB_Main
                Dim intStart As Integer = .SelectionStart

                .SelectionStart = intStart
                .SelectionLength = 0

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Records which glyph label the menu was opened on; only glyph labels carry this menu.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        Try
            Dim targetControl As Control = Me.ContextMenuStrip1.SourceControl

            Dim targetLabel As Label = TryCast(targetControl, Label)
            If targetLabel IsNot Nothing Then
                intTargetLabelIndex = System.Convert.ToInt32(targetLabel.Name.Substring(5))
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Copies the character of the row recorded when the menu opened; the True argument keeps it on
    ''' the clipboard after the program exits.
    ''' </summary>
    Private Sub TSM_CharacterCopy_Click(sender As Object, e As EventArgs) Handles TSM_CharacterCopy.Click
        Try
            ' クリップボードに文字列をコピーする
            Clipboard.SetDataObject(mjChar(intTargetLabelIndex), True)
            MessageBox.Show("コピーしました。", "文字コピー")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Hovering over the text box gives it focus.
    ''' </summary>
    Private Sub TB_Main_MouseHover(sender As Object, e As EventArgs) Handles TB_Main.MouseHover
        Try
            TB_Main.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Hovering over the search button gives it focus.
    ''' </summary>
    Private Sub BT_TextIVSSearch_MouseHover(sender As Object, e As EventArgs) Handles BT_TextIVSSearch.MouseHover
        Try
            BT_TextIVSSearch.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LLabel_Version_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LLabel_Version.LinkClicked
        Try
            Form_Version.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Application.Exit closes every open form, Form_Version included.
    ''' </summary>
    Private Sub BT_End_Click(sender As Object, e As EventArgs) Handles BT_End.Click
        Try
            Application.Exit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' When the mouse leaves the search button, focus returns to TB_Main.
    ''' </summary>
    Private Sub BT_TextIVSSearch_MouseLeave(sender As Object, e As EventArgs) Handles BT_TextIVSSearch.MouseLeave
        Try
            TB_Main.Select()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
