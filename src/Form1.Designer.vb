<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.BtnL = New System.Windows.Forms.Button()
        Me.BtnR = New System.Windows.Forms.Button()
        Me.PicMondai = New System.Windows.Forms.PictureBox()
        Me.BtnRead = New System.Windows.Forms.Button()
        Me.BtnEnd = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.よみこむToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.おわるToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.LstCard = New System.Windows.Forms.ListBox()
        Me.LblDescribe = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PicMondai, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnL
        '
        Me.BtnL.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnL.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.BtnL.FlatAppearance.BorderSize = 4
        Me.BtnL.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnL.Location = New System.Drawing.Point(21, 275)
        Me.BtnL.Name = "BtnL"
        Me.BtnL.Size = New System.Drawing.Size(360, 280)
        Me.BtnL.TabIndex = 0
        Me.BtnL.TabStop = False
        Me.BtnL.UseVisualStyleBackColor = False
        '
        'BtnR
        '
        Me.BtnR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnR.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.BtnR.FlatAppearance.BorderSize = 4
        Me.BtnR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnR.Location = New System.Drawing.Point(412, 275)
        Me.BtnR.Name = "BtnR"
        Me.BtnR.Size = New System.Drawing.Size(360, 280)
        Me.BtnR.TabIndex = 0
        Me.BtnR.TabStop = False
        Me.BtnR.UseVisualStyleBackColor = False
        '
        'PicMondai
        '
        Me.PicMondai.BackColor = System.Drawing.Color.White
        Me.PicMondai.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicMondai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicMondai.Location = New System.Drawing.Point(227, 29)
        Me.PicMondai.Name = "PicMondai"
        Me.PicMondai.Size = New System.Drawing.Size(300, 240)
        Me.PicMondai.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicMondai.TabIndex = 2
        Me.PicMondai.TabStop = False
        '
        'BtnRead
        '
        Me.BtnRead.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnRead.Location = New System.Drawing.Point(21, 63)
        Me.BtnRead.Name = "BtnRead"
        Me.BtnRead.Size = New System.Drawing.Size(80, 45)
        Me.BtnRead.TabIndex = 0
        Me.BtnRead.TabStop = False
        Me.BtnRead.Text = "よみこみ"
        Me.BtnRead.UseVisualStyleBackColor = False
        '
        'BtnEnd
        '
        Me.BtnEnd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnd.Location = New System.Drawing.Point(21, 12)
        Me.BtnEnd.Name = "BtnEnd"
        Me.BtnEnd.Size = New System.Drawing.Size(80, 45)
        Me.BtnEnd.TabIndex = 0
        Me.BtnEnd.TabStop = False
        Me.BtnEnd.Text = "おわり"
        Me.BtnEnd.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.よみこむToolStripMenuItem, Me.おわるToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        'よみこむToolStripMenuItem
        '
        Me.よみこむToolStripMenuItem.Name = "よみこむToolStripMenuItem"
        Me.よみこむToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.よみこむToolStripMenuItem.Text = "よみこむ"
        '
        'おわるToolStripMenuItem
        '
        Me.おわるToolStripMenuItem.Name = "おわるToolStripMenuItem"
        Me.おわるToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.おわるToolStripMenuItem.Text = "おわる"
        '
        'BtnNext
        '
        Me.BtnNext.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnNext.Location = New System.Drawing.Point(21, 203)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(80, 54)
        Me.BtnNext.TabIndex = 4
        Me.BtnNext.Text = "つぎへ"
        Me.BtnNext.UseVisualStyleBackColor = True
        '
        'LstCard
        '
        Me.LstCard.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LstCard.FormattingEnabled = True
        Me.LstCard.ItemHeight = 15
        Me.LstCard.Location = New System.Drawing.Point(21, 133)
        Me.LstCard.Name = "LstCard"
        Me.LstCard.Size = New System.Drawing.Size(80, 64)
        Me.LstCard.TabIndex = 5
        '
        'LblDescribe
        '
        Me.LblDescribe.AutoSize = True
        Me.LblDescribe.Location = New System.Drawing.Point(24, 567)
        Me.LblDescribe.Name = "LblDescribe"
        Me.LblDescribe.Size = New System.Drawing.Size(0, 12)
        Me.LblDescribe.TabIndex = 6
        Me.LblDescribe.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "カードリスト"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 586)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblDescribe)
        Me.Controls.Add(Me.LstCard)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnEnd)
        Me.Controls.Add(Me.BtnRead)
        Me.Controls.Add(Me.PicMondai)
        Me.Controls.Add(Me.BtnR)
        Me.Controls.Add(Me.BtnL)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "青と赤の２たく"
        CType(Me.PicMondai, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnL As System.Windows.Forms.Button
    Friend WithEvents BtnR As System.Windows.Forms.Button
    Friend WithEvents PicMondai As System.Windows.Forms.PictureBox
    Friend WithEvents BtnRead As System.Windows.Forms.Button
    Friend WithEvents BtnEnd As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents よみこむToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents おわるToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents LstCard As System.Windows.Forms.ListBox
    Friend WithEvents LblDescribe As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
