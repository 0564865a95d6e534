<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblTimeRemaining = New System.Windows.Forms.Label
        Me.grpControls = New System.Windows.Forms.GroupBox
        Me.btnLeft = New System.Windows.Forms.Button
        Me.btnRight = New System.Windows.Forms.Button
        Me.btnBackward = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnForward = New System.Windows.Forms.Button
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.grpControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.PortName = "COM12"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'lblTimeRemaining
        '
        Me.lblTimeRemaining.AutoSize = True
        Me.lblTimeRemaining.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTimeRemaining.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeRemaining.Location = New System.Drawing.Point(20, 9)
        Me.lblTimeRemaining.Name = "lblTimeRemaining"
        Me.lblTimeRemaining.Size = New System.Drawing.Size(104, 110)
        Me.lblTimeRemaining.TabIndex = 3
        Me.lblTimeRemaining.Text = "∞"
        '
        'grpControls
        '
        Me.grpControls.Controls.Add(Me.btnLeft)
        Me.grpControls.Controls.Add(Me.btnRight)
        Me.grpControls.Controls.Add(Me.btnBackward)
        Me.grpControls.Controls.Add(Me.btnStop)
        Me.grpControls.Controls.Add(Me.btnForward)
        Me.grpControls.Location = New System.Drawing.Point(12, 122)
        Me.grpControls.Name = "grpControls"
        Me.grpControls.Size = New System.Drawing.Size(122, 111)
        Me.grpControls.TabIndex = 6
        Me.grpControls.TabStop = False
        Me.grpControls.Text = "Controls"
        '
        'btnLeft
        '
        Me.btnLeft.Location = New System.Drawing.Point(10, 49)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(30, 25)
        Me.btnLeft.TabIndex = 15
        Me.btnLeft.Text = "<"
        Me.btnLeft.UseVisualStyleBackColor = True
        '
        'btnRight
        '
        Me.btnRight.Location = New System.Drawing.Point(82, 49)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(30, 25)
        Me.btnRight.TabIndex = 14
        Me.btnRight.Text = ">"
        Me.btnRight.UseVisualStyleBackColor = True
        '
        'btnBackward
        '
        Me.btnBackward.Location = New System.Drawing.Point(46, 80)
        Me.btnBackward.Name = "btnBackward"
        Me.btnBackward.Size = New System.Drawing.Size(30, 25)
        Me.btnBackward.TabIndex = 13
        Me.btnBackward.Text = "\/"
        Me.btnBackward.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(46, 49)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(30, 25)
        Me.btnStop.TabIndex = 12
        Me.btnStop.Text = "--"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnForward
        '
        Me.btnForward.Location = New System.Drawing.Point(46, 18)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(30, 25)
        Me.btnForward.TabIndex = 11
        Me.btnForward.Text = "/\"
        Me.btnForward.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(12, 239)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(122, 179)
        Me.txtLog.TabIndex = 7
        Me.txtLog.Text = "Log" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(145, 430)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.grpControls)
        Me.Controls.Add(Me.lblTimeRemaining)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Xbee/Robot"
        Me.grpControls.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblTimeRemaining As System.Windows.Forms.Label
    Friend WithEvents grpControls As System.Windows.Forms.GroupBox
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents btnBackward As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnForward As System.Windows.Forms.Button
    Friend WithEvents txtLog As System.Windows.Forms.TextBox

End Class
