<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainform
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainform))
        Me.lblFlash = New System.Windows.Forms.Label
        Me.picManB = New System.Windows.Forms.PictureBox
        Me.picManA = New System.Windows.Forms.PictureBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.picBall = New System.Windows.Forms.PictureBox
        Me.picMan8 = New System.Windows.Forms.PictureBox
        Me.picMan4 = New System.Windows.Forms.PictureBox
        Me.picMan7 = New System.Windows.Forms.PictureBox
        Me.picMan3 = New System.Windows.Forms.PictureBox
        Me.picMan6 = New System.Windows.Forms.PictureBox
        Me.picMan2 = New System.Windows.Forms.PictureBox
        Me.picMan5 = New System.Windows.Forms.PictureBox
        Me.picMan1 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblTotalPoint = New System.Windows.Forms.Label
        CType(Me.picManB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picManA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMan8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMan4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMan7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMan3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMan6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMan2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMan5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMan1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFlash
        '
        Me.lblFlash.BackColor = System.Drawing.Color.Transparent
        Me.lblFlash.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFlash.ForeColor = System.Drawing.Color.Lime
        Me.lblFlash.Location = New System.Drawing.Point(12, 188)
        Me.lblFlash.Name = "lblFlash"
        Me.lblFlash.Size = New System.Drawing.Size(636, 20)
        Me.lblFlash.TabIndex = 0
        Me.lblFlash.Text = "Label1"
        Me.lblFlash.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFlash.Visible = False
        '
        'picManB
        '
        Me.picManB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picManB.Image = CType(resources.GetObject("picManB.Image"), System.Drawing.Image)
        Me.picManB.Location = New System.Drawing.Point(20, 352)
        Me.picManB.Name = "picManB"
        Me.picManB.Size = New System.Drawing.Size(16, 16)
        Me.picManB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picManB.TabIndex = 2
        Me.picManB.TabStop = False
        Me.picManB.Visible = False
        '
        'picManA
        '
        Me.picManA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picManA.Image = CType(resources.GetObject("picManA.Image"), System.Drawing.Image)
        Me.picManA.Location = New System.Drawing.Point(20, 328)
        Me.picManA.Name = "picManA"
        Me.picManA.Size = New System.Drawing.Size(16, 16)
        Me.picManA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picManA.TabIndex = 1
        Me.picManA.TabStop = False
        Me.picManA.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Lime
        Me.lblInfo.Location = New System.Drawing.Point(244, 276)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(300, 48)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfo.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'picBall
        '
        Me.picBall.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picBall.Image = CType(resources.GetObject("picBall.Image"), System.Drawing.Image)
        Me.picBall.Location = New System.Drawing.Point(344, 416)
        Me.picBall.Name = "picBall"
        Me.picBall.Size = New System.Drawing.Size(16, 16)
        Me.picBall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBall.TabIndex = 9
        Me.picBall.TabStop = False
        Me.picBall.Visible = False
        '
        'picMan8
        '
        Me.picMan8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMan8.Image = CType(resources.GetObject("picMan8.Image"), System.Drawing.Image)
        Me.picMan8.Location = New System.Drawing.Point(312, 440)
        Me.picMan8.Name = "picMan8"
        Me.picMan8.Size = New System.Drawing.Size(16, 16)
        Me.picMan8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMan8.TabIndex = 8
        Me.picMan8.TabStop = False
        Me.picMan8.Visible = False
        '
        'picMan4
        '
        Me.picMan4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMan4.Image = CType(resources.GetObject("picMan4.Image"), System.Drawing.Image)
        Me.picMan4.Location = New System.Drawing.Point(312, 416)
        Me.picMan4.Name = "picMan4"
        Me.picMan4.Size = New System.Drawing.Size(16, 16)
        Me.picMan4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMan4.TabIndex = 11
        Me.picMan4.TabStop = False
        Me.picMan4.Visible = False
        '
        'picMan7
        '
        Me.picMan7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMan7.Image = CType(resources.GetObject("picMan7.Image"), System.Drawing.Image)
        Me.picMan7.Location = New System.Drawing.Point(288, 440)
        Me.picMan7.Name = "picMan7"
        Me.picMan7.Size = New System.Drawing.Size(16, 16)
        Me.picMan7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMan7.TabIndex = 10
        Me.picMan7.TabStop = False
        Me.picMan7.Visible = False
        '
        'picMan3
        '
        Me.picMan3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMan3.Image = CType(resources.GetObject("picMan3.Image"), System.Drawing.Image)
        Me.picMan3.Location = New System.Drawing.Point(288, 416)
        Me.picMan3.Name = "picMan3"
        Me.picMan3.Size = New System.Drawing.Size(16, 16)
        Me.picMan3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMan3.TabIndex = 7
        Me.picMan3.TabStop = False
        Me.picMan3.Visible = False
        '
        'picMan6
        '
        Me.picMan6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMan6.Image = CType(resources.GetObject("picMan6.Image"), System.Drawing.Image)
        Me.picMan6.Location = New System.Drawing.Point(264, 440)
        Me.picMan6.Name = "picMan6"
        Me.picMan6.Size = New System.Drawing.Size(16, 16)
        Me.picMan6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMan6.TabIndex = 4
        Me.picMan6.TabStop = False
        Me.picMan6.Visible = False
        '
        'picMan2
        '
        Me.picMan2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMan2.Image = CType(resources.GetObject("picMan2.Image"), System.Drawing.Image)
        Me.picMan2.Location = New System.Drawing.Point(264, 416)
        Me.picMan2.Name = "picMan2"
        Me.picMan2.Size = New System.Drawing.Size(16, 16)
        Me.picMan2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMan2.TabIndex = 3
        Me.picMan2.TabStop = False
        Me.picMan2.Visible = False
        '
        'picMan5
        '
        Me.picMan5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMan5.Image = CType(resources.GetObject("picMan5.Image"), System.Drawing.Image)
        Me.picMan5.Location = New System.Drawing.Point(240, 440)
        Me.picMan5.Name = "picMan5"
        Me.picMan5.Size = New System.Drawing.Size(16, 16)
        Me.picMan5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMan5.TabIndex = 6
        Me.picMan5.TabStop = False
        Me.picMan5.Visible = False
        '
        'picMan1
        '
        Me.picMan1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMan1.Image = CType(resources.GetObject("picMan1.Image"), System.Drawing.Image)
        Me.picMan1.Location = New System.Drawing.Point(240, 416)
        Me.picMan1.Name = "picMan1"
        Me.picMan1.Size = New System.Drawing.Size(16, 16)
        Me.picMan1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMan1.TabIndex = 5
        Me.picMan1.TabStop = False
        Me.picMan1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(24, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(616, 320)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'lblTotalPoint
        '
        Me.lblTotalPoint.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalPoint.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTotalPoint.ForeColor = System.Drawing.Color.Lime
        Me.lblTotalPoint.Location = New System.Drawing.Point(120, 44)
        Me.lblTotalPoint.Name = "lblTotalPoint"
        Me.lblTotalPoint.Size = New System.Drawing.Size(416, 20)
        Me.lblTotalPoint.TabIndex = 0
        Me.lblTotalPoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTotalPoint.Visible = False
        '
        'mainform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(660, 460)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picBall)
        Me.Controls.Add(Me.picMan8)
        Me.Controls.Add(Me.picMan4)
        Me.Controls.Add(Me.picMan7)
        Me.Controls.Add(Me.picMan3)
        Me.Controls.Add(Me.picMan6)
        Me.Controls.Add(Me.picMan2)
        Me.Controls.Add(Me.picMan5)
        Me.Controls.Add(Me.picMan1)
        Me.Controls.Add(Me.picManB)
        Me.Controls.Add(Me.picManA)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblTotalPoint)
        Me.Controls.Add(Me.lblFlash)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "mainform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Super Olympic -Beijing- PrireZa(C)1984/2008"
        CType(Me.picManB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picManA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMan8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMan4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMan7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMan3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMan6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMan2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMan5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMan1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFlash As System.Windows.Forms.Label
    Friend WithEvents picManB As System.Windows.Forms.PictureBox
    Friend WithEvents picManA As System.Windows.Forms.PictureBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents picBall As System.Windows.Forms.PictureBox
    Friend WithEvents picMan8 As System.Windows.Forms.PictureBox
    Friend WithEvents picMan4 As System.Windows.Forms.PictureBox
    Friend WithEvents picMan7 As System.Windows.Forms.PictureBox
    Friend WithEvents picMan3 As System.Windows.Forms.PictureBox
    Friend WithEvents picMan6 As System.Windows.Forms.PictureBox
    Friend WithEvents picMan2 As System.Windows.Forms.PictureBox
    Friend WithEvents picMan5 As System.Windows.Forms.PictureBox
    Friend WithEvents picMan1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTotalPoint As System.Windows.Forms.Label

End Class
