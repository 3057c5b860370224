<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wlSignal
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(wlSignal))
        Me.Signal_Blue = New System.Windows.Forms.PictureBox()
        Me.Signal_Yellow = New System.Windows.Forms.PictureBox()
        Me.Signal_Red = New System.Windows.Forms.PictureBox()
        Me.Signal_AllOn = New System.Windows.Forms.PictureBox()
        Me.Signal_AllOff = New System.Windows.Forms.PictureBox()
        CType(Me.Signal_Blue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Signal_Yellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Signal_Red, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Signal_AllOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Signal_AllOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Signal_Blue
        '
        Me.Signal_Blue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Signal_Blue.BackgroundImage = CType(resources.GetObject("Signal_Blue.BackgroundImage"), System.Drawing.Image)
        Me.Signal_Blue.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Signal_Blue.Location = New System.Drawing.Point(3, 3)
        Me.Signal_Blue.Name = "Signal_Blue"
        Me.Signal_Blue.Size = New System.Drawing.Size(119, 35)
        Me.Signal_Blue.TabIndex = 0
        Me.Signal_Blue.TabStop = False
        '
        'Signal_Yellow
        '
        Me.Signal_Yellow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Signal_Yellow.BackgroundImage = CType(resources.GetObject("Signal_Yellow.BackgroundImage"), System.Drawing.Image)
        Me.Signal_Yellow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Signal_Yellow.Location = New System.Drawing.Point(3, 3)
        Me.Signal_Yellow.Name = "Signal_Yellow"
        Me.Signal_Yellow.Size = New System.Drawing.Size(119, 35)
        Me.Signal_Yellow.TabIndex = 1
        Me.Signal_Yellow.TabStop = False
        '
        'Signal_Red
        '
        Me.Signal_Red.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Signal_Red.BackgroundImage = CType(resources.GetObject("Signal_Red.BackgroundImage"), System.Drawing.Image)
        Me.Signal_Red.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Signal_Red.Location = New System.Drawing.Point(3, 3)
        Me.Signal_Red.Name = "Signal_Red"
        Me.Signal_Red.Size = New System.Drawing.Size(119, 35)
        Me.Signal_Red.TabIndex = 2
        Me.Signal_Red.TabStop = False
        '
        'Signal_AllOn
        '
        Me.Signal_AllOn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Signal_AllOn.BackgroundImage = CType(resources.GetObject("Signal_AllOn.BackgroundImage"), System.Drawing.Image)
        Me.Signal_AllOn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Signal_AllOn.Location = New System.Drawing.Point(3, 3)
        Me.Signal_AllOn.Name = "Signal_AllOn"
        Me.Signal_AllOn.Size = New System.Drawing.Size(119, 35)
        Me.Signal_AllOn.TabIndex = 3
        Me.Signal_AllOn.TabStop = False
        '
        'Signal_AllOff
        '
        Me.Signal_AllOff.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Signal_AllOff.BackgroundImage = CType(resources.GetObject("Signal_AllOff.BackgroundImage"), System.Drawing.Image)
        Me.Signal_AllOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Signal_AllOff.Location = New System.Drawing.Point(3, 3)
        Me.Signal_AllOff.Name = "Signal_AllOff"
        Me.Signal_AllOff.Size = New System.Drawing.Size(119, 35)
        Me.Signal_AllOff.TabIndex = 4
        Me.Signal_AllOff.TabStop = False
        '
        'wlSignal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Signal_AllOff)
        Me.Controls.Add(Me.Signal_AllOn)
        Me.Controls.Add(Me.Signal_Red)
        Me.Controls.Add(Me.Signal_Yellow)
        Me.Controls.Add(Me.Signal_Blue)
        Me.Name = "wlSignal"
        Me.Size = New System.Drawing.Size(127, 42)
        CType(Me.Signal_Blue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Signal_Yellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Signal_Red, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Signal_AllOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Signal_AllOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Signal_Blue As System.Windows.Forms.PictureBox
    Friend WithEvents Signal_Yellow As System.Windows.Forms.PictureBox
    Friend WithEvents Signal_Red As System.Windows.Forms.PictureBox
    Friend WithEvents Signal_AllOn As System.Windows.Forms.PictureBox
    Friend WithEvents Signal_AllOff As System.Windows.Forms.PictureBox

End Class
