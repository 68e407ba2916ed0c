<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MouseButtonTimer = New System.Windows.Forms.Timer(Me.components)
        Me.cbTopMost = New System.Windows.Forms.CheckBox()
        Me.numHoldTime = New MouseClickTimer.NumUpDown()
        Me.numWaitTime = New MouseClickTimer.NumUpDown()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 191)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 84)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "0"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 351)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Wait Time"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 432)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Hold Time"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Start Mouse"
        '
        'PictureBox10
        '
        Me.PictureBox10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox10.BackgroundImage = My.Resources.Resources.logo_galmeza_kleur
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox10.Location = New System.Drawing.Point(37, 281)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(116, 63)
        Me.PictureBox10.TabIndex = 83
        Me.PictureBox10.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.TouchPadBlack
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(11, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(168, 162)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(37, 520)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 36)
        Me.Button1.TabIndex = 84
        Me.Button1.Text = "About ..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MouseButtonTimer
        '
        Me.MouseButtonTimer.Enabled = True
        '
        'cbTopMost
        '
        Me.cbTopMost.AutoSize = True
        Me.cbTopMost.Checked = True
        Me.cbTopMost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTopMost.Location = New System.Drawing.Point(120, 9)
        Me.cbTopMost.Name = "cbTopMost"
        Me.cbTopMost.Size = New System.Drawing.Size(62, 17)
        Me.cbTopMost.TabIndex = 85
        Me.cbTopMost.Text = "On Top"
        Me.cbTopMost.UseVisualStyleBackColor = True
        '
        'numHoldTime
        '
        Me.numHoldTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numHoldTime.ButtonWidth = 44
        Me.numHoldTime.ClickTimerEnabled = False
        Me.numHoldTime.ClickTimerInterval = 1500
        Me.numHoldTime.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "HoldTime", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numHoldTime.DragStepSize = 180
        Me.numHoldTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numHoldTime.Increment = 1
        Me.numHoldTime.IncrementHigh = 10
        Me.numHoldTime.Location = New System.Drawing.Point(11, 454)
        Me.numHoldTime.Margin = New System.Windows.Forms.Padding(2)
        Me.numHoldTime.Maximum = 20
        Me.numHoldTime.Minimum = 0
        Me.numHoldTime.MinimumSize = New System.Drawing.Size(50, 16)
        Me.numHoldTime.MouseDragMode = True
        Me.numHoldTime.Name = "numHoldTime"
        Me.numHoldTime.Size = New System.Drawing.Size(167, 60)
        Me.numHoldTime.TabIndex = 3
        Me.numHoldTime.TabStop = False
        Me.numHoldTime.Value = My.MySettings.Default.HoldTime
        '
        'numWaitTime
        '
        Me.numWaitTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numWaitTime.ButtonWidth = 44
        Me.numWaitTime.ClickTimerEnabled = False
        Me.numWaitTime.ClickTimerInterval = 1500
        Me.numWaitTime.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "WaitTime", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.numWaitTime.DragStepSize = 180
        Me.numWaitTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numWaitTime.Increment = 1
        Me.numWaitTime.IncrementHigh = 10
        Me.numWaitTime.Location = New System.Drawing.Point(11, 373)
        Me.numWaitTime.Margin = New System.Windows.Forms.Padding(2)
        Me.numWaitTime.Maximum = 25
        Me.numWaitTime.Minimum = 2
        Me.numWaitTime.MinimumSize = New System.Drawing.Size(50, 16)
        Me.numWaitTime.MouseDragMode = True
        Me.numWaitTime.Name = "numWaitTime"
        Me.numWaitTime.Size = New System.Drawing.Size(167, 57)
        Me.numWaitTime.TabIndex = 2
        Me.numWaitTime.TabStop = False
        Me.numWaitTime.Value = My.MySettings.Default.WaitTime
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(194, 564)
        Me.Controls.Add(Me.cbTopMost)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.numHoldTime)
        Me.Controls.Add(Me.numWaitTime)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "FormPos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.FormPos
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MouseClickTimer"
        Me.TopMost = True
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label1 As Label
    Friend WithEvents numWaitTime As NumUpDown
    Friend WithEvents numHoldTime As NumUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents Button1 As Button
    Friend WithEvents MouseButtonTimer As Timer
    Friend WithEvents cbTopMost As CheckBox
End Class
