<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NumUpDown
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ButtonTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.btnInc = New System.Windows.Forms.Button()
        Me.btnDec = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(16, 1)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(33, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        Me.TextBox1.WordWrap = False
        '
        'ButtonTimer
        '
        '
        'ValueLabel
        '
        Me.ValueLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ValueLabel.Location = New System.Drawing.Point(0, 0)
        Me.ValueLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ValueLabel.Name = "ValueLabel"
        Me.ValueLabel.Size = New System.Drawing.Size(65, 24)
        Me.ValueLabel.TabIndex = 4
        Me.ValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnInc
        '
        Me.btnInc.BackgroundImage = Global.MouseClickTimer.My.Resources.Resources.plus
        Me.btnInc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnInc.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnInc.Location = New System.Drawing.Point(49, 0)
        Me.btnInc.Name = "btnInc"
        Me.btnInc.Size = New System.Drawing.Size(16, 24)
        Me.btnInc.TabIndex = 2
        Me.btnInc.TabStop = False
        Me.btnInc.UseVisualStyleBackColor = True
        '
        'btnDec
        '
        Me.btnDec.BackgroundImage = Global.MouseClickTimer.My.Resources.Resources.minus
        Me.btnDec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnDec.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnDec.Location = New System.Drawing.Point(0, 0)
        Me.btnDec.Name = "btnDec"
        Me.btnDec.Size = New System.Drawing.Size(16, 24)
        Me.btnDec.TabIndex = 1
        Me.btnDec.TabStop = False
        Me.btnDec.UseVisualStyleBackColor = True
        '
        'NumUpDown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnInc)
        Me.Controls.Add(Me.btnDec)
        Me.Controls.Add(Me.ValueLabel)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(50, 16)
        Me.Name = "NumUpDown"
        Me.Size = New System.Drawing.Size(65, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents btnDec As Button
    Friend WithEvents btnInc As Button
    Friend WithEvents ButtonTimer As Timer
    Friend WithEvents ValueLabel As Label
End Class
