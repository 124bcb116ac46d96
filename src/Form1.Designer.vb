<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LB_Manual = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_Number = New System.Windows.Forms.TextBox()
        Me.BT_OK = New System.Windows.Forms.Button()
        Me.TB_Main = New System.Windows.Forms.TextBox()
        Me.BT_TextIVSSearch = New System.Windows.Forms.Button()
        Me.TB_Unicode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_BaseCode = New System.Windows.Forms.TextBox()
        Me.TB_Count = New System.Windows.Forms.TextBox()
        Me.BT_UnicodeToMJNum = New System.Windows.Forms.Button()
        Me.TB_MJNumber = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BT_IVSToMJNum = New System.Windows.Forms.Button()
        Me.TB_ClickCharacter = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_CharacterCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.LLabel_Version = New System.Windows.Forms.LinkLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BT_End = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Location = New System.Drawing.Point(9, 210)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(448, 469)
        Me.Panel1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 132.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 264.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LB_Manual, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 20
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(440, 483)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LB_Manual
        '
        Me.LB_Manual.AutoSize = True
        Me.LB_Manual.Font = New System.Drawing.Font("Yu Gothic UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LB_Manual.Location = New System.Drawing.Point(3, 0)
        Me.LB_Manual.Name = "LB_Manual"
        Me.LB_Manual.Size = New System.Drawing.Size(126, 93)
        Me.LB_Manual.TabIndex = 44
        Me.LB_Manual.Text = resources.GetString("LB_Manual.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Yu Gothic UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(467, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 25)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "データ件数"
        '
        'TB_Number
        '
        Me.TB_Number.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Number.Location = New System.Drawing.Point(557, 39)
        Me.TB_Number.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Number.Name = "TB_Number"
        Me.TB_Number.Size = New System.Drawing.Size(77, 35)
        Me.TB_Number.TabIndex = 5
        Me.TB_Number.Text = "8"
        Me.TB_Number.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BT_OK
        '
        Me.BT_OK.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_OK.Location = New System.Drawing.Point(641, 28)
        Me.BT_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BT_OK.Name = "BT_OK"
        Me.BT_OK.Size = New System.Drawing.Size(96, 57)
        Me.BT_OK.TabIndex = 4
        Me.BT_OK.Text = "異体字"
        Me.BT_OK.UseVisualStyleBackColor = True
        '
        'TB_Main
        '
        Me.TB_Main.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB_Main.Font = New System.Drawing.Font("DWPI明朝", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_Main.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TB_Main.Location = New System.Drawing.Point(4, 4)
        Me.TB_Main.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Main.Multiline = True
        Me.TB_Main.Name = "TB_Main"
        Me.TB_Main.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB_Main.Size = New System.Drawing.Size(443, 124)
        Me.TB_Main.TabIndex = 7
        Me.TB_Main.Text = "𩸽芦󠄄藤󠄄齋善󠄃葛󠄂"
        '
        'BT_TextIVSSearch
        '
        Me.BT_TextIVSSearch.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.BT_TextIVSSearch.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_TextIVSSearch.ForeColor = System.Drawing.Color.DarkRed
        Me.BT_TextIVSSearch.Location = New System.Drawing.Point(171, 149)
        Me.BT_TextIVSSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BT_TextIVSSearch.Name = "BT_TextIVSSearch"
        Me.BT_TextIVSSearch.Size = New System.Drawing.Size(111, 50)
        Me.BT_TextIVSSearch.TabIndex = 31
        Me.BT_TextIVSSearch.Text = "検索"
        Me.BT_TextIVSSearch.UseVisualStyleBackColor = False
        '
        'TB_Unicode
        '
        Me.TB_Unicode.BackColor = System.Drawing.SystemColors.Control
        Me.TB_Unicode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Unicode.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Unicode.ForeColor = System.Drawing.Color.Blue
        Me.TB_Unicode.Location = New System.Drawing.Point(16, 161)
        Me.TB_Unicode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Unicode.Name = "TB_Unicode"
        Me.TB_Unicode.Size = New System.Drawing.Size(149, 28)
        Me.TB_Unicode.TabIndex = 30
        Me.TB_Unicode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!)
        Me.Label3.Location = New System.Drawing.Point(467, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 25)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Base Code"
        '
        'TB_BaseCode
        '
        Me.TB_BaseCode.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_BaseCode.Location = New System.Drawing.Point(565, 161)
        Me.TB_BaseCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_BaseCode.Name = "TB_BaseCode"
        Me.TB_BaseCode.Size = New System.Drawing.Size(210, 35)
        Me.TB_BaseCode.TabIndex = 34
        Me.TB_BaseCode.Text = "[845B]"
        Me.TB_BaseCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Count
        '
        Me.TB_Count.Font = New System.Drawing.Font("Consolas", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Count.ForeColor = System.Drawing.Color.Blue
        Me.TB_Count.Location = New System.Drawing.Point(352, 725)
        Me.TB_Count.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Count.Name = "TB_Count"
        Me.TB_Count.Size = New System.Drawing.Size(59, 29)
        Me.TB_Count.TabIndex = 36
        Me.TB_Count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BT_UnicodeToMJNum
        '
        Me.BT_UnicodeToMJNum.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_UnicodeToMJNum.Location = New System.Drawing.Point(750, 284)
        Me.BT_UnicodeToMJNum.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BT_UnicodeToMJNum.Name = "BT_UnicodeToMJNum"
        Me.BT_UnicodeToMJNum.Size = New System.Drawing.Size(210, 56)
        Me.BT_UnicodeToMJNum.TabIndex = 37
        Me.BT_UnicodeToMJNum.Text = "UnicodeToMJNum"
        Me.BT_UnicodeToMJNum.UseVisualStyleBackColor = True
        '
        'TB_MJNumber
        '
        Me.TB_MJNumber.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_MJNumber.Location = New System.Drawing.Point(467, 300)
        Me.TB_MJNumber.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_MJNumber.Name = "TB_MJNumber"
        Me.TB_MJNumber.Size = New System.Drawing.Size(210, 35)
        Me.TB_MJNumber.TabIndex = 39
        Me.TB_MJNumber.Text = "MJ000001"
        Me.TB_MJNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!)
        Me.Label5.Location = New System.Drawing.Point(467, 265)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 25)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "MJ文字図形名"
        '
        'BT_IVSToMJNum
        '
        Me.BT_IVSToMJNum.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_IVSToMJNum.Location = New System.Drawing.Point(750, 375)
        Me.BT_IVSToMJNum.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BT_IVSToMJNum.Name = "BT_IVSToMJNum"
        Me.BT_IVSToMJNum.Size = New System.Drawing.Size(210, 56)
        Me.BT_IVSToMJNum.TabIndex = 40
        Me.BT_IVSToMJNum.Text = "IVSToMJNum"
        Me.BT_IVSToMJNum.UseVisualStyleBackColor = True
        '
        'TB_ClickCharacter
        '
        Me.TB_ClickCharacter.Font = New System.Drawing.Font("DWPI明朝", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_ClickCharacter.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TB_ClickCharacter.Location = New System.Drawing.Point(467, 443)
        Me.TB_ClickCharacter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_ClickCharacter.Multiline = True
        Me.TB_ClickCharacter.Name = "TB_ClickCharacter"
        Me.TB_ClickCharacter.Size = New System.Drawing.Size(148, 121)
        Me.TB_ClickCharacter.TabIndex = 41
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_CharacterCopy})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(154, 28)
        '
        'TSM_CharacterCopy
        '
        Me.TSM_CharacterCopy.Name = "TSM_CharacterCopy"
        Me.TSM_CharacterCopy.Size = New System.Drawing.Size(153, 24)
        Me.TSM_CharacterCopy.Text = "コピー (文字)"
        '
        'LLabel_Version
        '
        Me.LLabel_Version.AutoSize = True
        Me.LLabel_Version.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LLabel_Version.Location = New System.Drawing.Point(364, 165)
        Me.LLabel_Version.Name = "LLabel_Version"
        Me.LLabel_Version.Size = New System.Drawing.Size(93, 20)
        Me.LLabel_Version.TabIndex = 42
        Me.LLabel_Version.TabStop = True
        Me.LLabel_Version.Text = "バージョン情報"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel2.Controls.Add(Me.TB_Main)
        Me.Panel2.Location = New System.Drawing.Point(9, 7)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(451, 130)
        Me.Panel2.TabIndex = 1
        '
        'BT_End
        '
        Me.BT_End.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BT_End.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.BT_End.Location = New System.Drawing.Point(290, 149)
        Me.BT_End.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BT_End.Name = "BT_End"
        Me.BT_End.Size = New System.Drawing.Size(66, 50)
        Me.BT_End.TabIndex = 43
        Me.BT_End.Text = "終了"
        Me.BT_End.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(468, 687)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BT_End)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.LLabel_Version)
        Me.Controls.Add(Me.TB_ClickCharacter)
        Me.Controls.Add(Me.BT_IVSToMJNum)
        Me.Controls.Add(Me.TB_MJNumber)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BT_UnicodeToMJNum)
        Me.Controls.Add(Me.TB_Count)
        Me.Controls.Add(Me.TB_BaseCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BT_TextIVSSearch)
        Me.Controls.Add(Me.TB_Unicode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TB_Number)
        Me.Controls.Add(Me.BT_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "異体字入力ツール (カーソル前の文字情報) 1.01"
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents TB_Number As TextBox
    Friend WithEvents BT_OK As Button
    Friend WithEvents TB_Main As TextBox
    Friend WithEvents BT_TextIVSSearch As Button
    Friend WithEvents TB_Unicode As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TB_BaseCode As TextBox
    Friend WithEvents TB_Count As TextBox
    Friend WithEvents BT_UnicodeToMJNum As Button
    Friend WithEvents TB_MJNumber As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents BT_IVSToMJNum As Button
    Friend WithEvents TB_ClickCharacter As TextBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents LLabel_Version As LinkLabel
    Friend WithEvents TSM_CharacterCopy As ToolStripMenuItem
    Friend WithEvents Panel2 As Panel
    Friend WithEvents BT_End As Button
    Friend WithEvents LB_Manual As Label

End Class
