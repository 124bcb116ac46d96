<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_Version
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Version))
        Label1 = New Label()
        Label2 = New Label()
        Label3 = New Label()
        LL_HomePage = New LinkLabel()
        Label4 = New Label()
        BT_Close = New Button()
        PictureBox1 = New PictureBox()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("メイリオ", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Label1.Location = New Point(74, 49)
        Label1.Name = "Label1"
        Label1.Size = New Size(425, 28)
        Label1.TabIndex = 0
        Label1.Text = "異体字入力ツール (カーソル前の文字情報) 1.01"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("メイリオ", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Label2.Location = New Point(132, 113)
        Label2.Name = "Label2"
        Label2.Size = New Size(257, 25)
        Label2.TabIndex = 1
        Label2.Text = "Copyright (C) 2026　山田太郎"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(40, 168)
        Label3.Name = "Label3"
        Label3.Size = New Size(435, 20)
        Label3.TabIndex = 2
        Label3.Text = "-----------------------------------------------------------------------"
        ' 
        ' LL_HomePage
        ' 
        LL_HomePage.AutoSize = True
        LL_HomePage.Location = New Point(85, 188)
        LL_HomePage.Name = "LL_HomePage"
        LL_HomePage.Size = New Size(240, 20)
        LL_HomePage.TabIndex = 3
        LL_HomePage.TabStop = True
        LL_HomePage.Text = "http://www.sample-home.example/"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(85, 212)
        Label4.Name = "Label4"
        Label4.Size = New Size(151, 20)
        Label4.TabIndex = 4
        Label4.Text = "info@sample-home.example"
        ' 
        ' BT_Close
        ' 
        BT_Close.Location = New Point(392, 191)
        BT_Close.Margin = New Padding(3, 4, 3, 4)
        BT_Close.Name = "BT_Close"
        BT_Close.Size = New Size(80, 40)
        BT_Close.TabIndex = 5
        BT_Close.Text = "閉じる"
        BT_Close.UseVisualStyleBackColor = True
        ' 
        ' PictureBox1
        ' 
        PictureBox1.Image = My.Resources.Resources.テキスト異体字入力ツール
        PictureBox1.Location = New Point(19, 33)
        PictureBox1.Margin = New Padding(3, 4, 3, 4)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(46, 53)
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox1.TabIndex = 6
        PictureBox1.TabStop = False
        ' 
        ' Form_Version
        ' 
        AutoScaleDimensions = New SizeF(8F, 20F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(525, 251)
        Controls.Add(PictureBox1)
        Controls.Add(BT_Close)
        Controls.Add(Label4)
        Controls.Add(LL_HomePage)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Margin = New Padding(3, 4, 3, 4)
        MaximizeBox = False
        MinimizeBox = False
        Name = "Form_Version"
        Text = "異体字入力ツール (カーソル前の文字情報) 1.01 について"
        CType(PictureBox1, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LL_HomePage As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BT_Close As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As PictureBox
End Class
