<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchoolSong
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchoolSong))
        Me.lblShout = New System.Windows.Forms.Label
        Me.picWords = New System.Windows.Forms.PictureBox
        Me.chkModel = New System.Windows.Forms.CheckBox
        Me.picShout = New System.Windows.Forms.PictureBox
        Me.tmrMove = New System.Windows.Forms.Timer(Me.components)
        Me.lblTitle = New System.Windows.Forms.Label
        Me.picLeader = New System.Windows.Forms.PictureBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.wmpCheer = New AxWMPLib.AxWindowsMediaPlayer
        Me.picSubL = New System.Windows.Forms.PictureBox
        Me.picSubR = New System.Windows.Forms.PictureBox
        Me.tmrSub = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picWords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picShout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpCheer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblShout
        '
        Me.lblShout.BackColor = System.Drawing.Color.Transparent
        Me.lblShout.Font = New System.Drawing.Font("ＭＳ 明朝", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShout.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblShout.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblShout.Location = New System.Drawing.Point(455, 21)
        Me.lblShout.Name = "lblShout"
        Me.lblShout.Size = New System.Drawing.Size(228, 44)
        Me.lblShout.TabIndex = 31
        Me.lblShout.Text = "校歌斎唱！"
        Me.lblShout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picWords
        '
        Me.picWords.BackColor = System.Drawing.Color.Transparent
        Me.picWords.Location = New System.Drawing.Point(129, 318)
        Me.picWords.Name = "picWords"
        Me.picWords.Size = New System.Drawing.Size(500, 100)
        Me.picWords.TabIndex = 30
        Me.picWords.TabStop = False
        '
        'chkModel
        '
        Me.chkModel.AutoSize = True
        Me.chkModel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkModel.Location = New System.Drawing.Point(331, 496)
        Me.chkModel.Name = "chkModel"
        Me.chkModel.Size = New System.Drawing.Size(82, 17)
        Me.chkModel.TabIndex = 29
        Me.chkModel.Text = "模範演舞"
        Me.chkModel.UseVisualStyleBackColor = True
        '
        'picShout
        '
        Me.picShout.BackColor = System.Drawing.Color.Transparent
        Me.picShout.Image = CType(resources.GetObject("picShout.Image"), System.Drawing.Image)
        Me.picShout.Location = New System.Drawing.Point(455, 13)
        Me.picShout.Name = "picShout"
        Me.picShout.Size = New System.Drawing.Size(228, 89)
        Me.picShout.TabIndex = 28
        Me.picShout.TabStop = False
        Me.picShout.Visible = False
        '
        'tmrMove
        '
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ 明朝", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(248, 14)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(263, 21)
        Me.lblTitle.TabIndex = 27
        Me.lblTitle.Text = "みどり丘学園　校歌"
        '
        'picLeader
        '
        Me.picLeader.BackColor = System.Drawing.Color.Transparent
        Me.picLeader.Location = New System.Drawing.Point(267, 48)
        Me.picLeader.Name = "picLeader"
        Me.picLeader.Size = New System.Drawing.Size(222, 265)
        Me.picLeader.TabIndex = 25
        Me.picLeader.TabStop = False
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnStart.Location = New System.Drawing.Point(251, 428)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(243, 63)
        Me.btnStart.TabIndex = 26
        Me.btnStart.Text = "校歌斉唱"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'wmpCheer
        '
        Me.wmpCheer.Enabled = True
        Me.wmpCheer.Location = New System.Drawing.Point(261, 600)
        Me.wmpCheer.Name = "wmpCheer"
        Me.wmpCheer.OcxState = CType(resources.GetObject("wmpCheer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpCheer.Size = New System.Drawing.Size(243, 46)
        Me.wmpCheer.TabIndex = 32
        Me.wmpCheer.Visible = False
        '
        'picSubL
        '
        Me.picSubL.BackColor = System.Drawing.Color.Transparent
        Me.picSubL.Location = New System.Drawing.Point(53, 93)
        Me.picSubL.Name = "picSubL"
        Me.picSubL.Size = New System.Drawing.Size(147, 220)
        Me.picSubL.TabIndex = 34
        Me.picSubL.TabStop = False
        '
        'picSubR
        '
        Me.picSubR.BackColor = System.Drawing.Color.Transparent
        Me.picSubR.Location = New System.Drawing.Point(559, 93)
        Me.picSubR.Name = "picSubR"
        Me.picSubR.Size = New System.Drawing.Size(147, 220)
        Me.picSubR.TabIndex = 33
        Me.picSubR.TabStop = False
        '
        'tmrSub
        '
        Me.tmrSub.Interval = 1000
        '
        'SchoolSong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 526)
        Me.Controls.Add(Me.picSubL)
        Me.Controls.Add(Me.wmpCheer)
        Me.Controls.Add(Me.lblShout)
        Me.Controls.Add(Me.picWords)
        Me.Controls.Add(Me.chkModel)
        Me.Controls.Add(Me.picShout)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picLeader)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.picSubR)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "SchoolSong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "みどり丘学園　校歌"
        CType(Me.picWords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picShout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpCheer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblShout As System.Windows.Forms.Label
    Friend WithEvents picWords As System.Windows.Forms.PictureBox
    Friend WithEvents chkModel As System.Windows.Forms.CheckBox
    Friend WithEvents picShout As System.Windows.Forms.PictureBox
    Friend WithEvents tmrMove As System.Windows.Forms.Timer
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picLeader As System.Windows.Forms.PictureBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents wmpCheer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents picSubL As System.Windows.Forms.PictureBox
    Friend WithEvents picSubR As System.Windows.Forms.PictureBox
    Friend WithEvents tmrSub As System.Windows.Forms.Timer

End Class
