<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdOn_Relay_1 As System.Windows.Forms.Button
    Friend WithEvents cmdOff_Relay_1 As System.Windows.Forms.Button
    Friend WithEvents cmdOff_Relay_2 As System.Windows.Forms.Button
    Friend WithEvents cmdOn_Relay_2 As System.Windows.Forms.Button
    Friend WithEvents cmdOff_Relay_3 As System.Windows.Forms.Button
    Friend WithEvents cmdOn_Relay_3 As System.Windows.Forms.Button
    Friend WithEvents cmdOff_Relay_4 As System.Windows.Forms.Button
    Friend WithEvents lstDevices As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDelay As System.Windows.Forms.TextBox
    Friend WithEvents txtCycles As System.Windows.Forms.TextBox
    Friend WithEvents cmdShift1 As System.Windows.Forms.Button
    Friend WithEvents cmdShift4 As System.Windows.Forms.Button
    Friend WithEvents cmdBinaryCounter As System.Windows.Forms.Button
    Friend WithEvents cmdKnightRider As System.Windows.Forms.Button
    Friend WithEvents cmdOn_Relay_4 As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.cmdOn_Relay_1 = New System.Windows.Forms.Button
        Me.cmdOff_Relay_1 = New System.Windows.Forms.Button
        Me.cmdOff_Relay_2 = New System.Windows.Forms.Button
        Me.cmdOn_Relay_2 = New System.Windows.Forms.Button
        Me.cmdOff_Relay_3 = New System.Windows.Forms.Button
        Me.cmdOn_Relay_3 = New System.Windows.Forms.Button
        Me.cmdOff_Relay_4 = New System.Windows.Forms.Button
        Me.cmdOn_Relay_4 = New System.Windows.Forms.Button
        Me.lstDevices = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDelay = New System.Windows.Forms.TextBox
        Me.txtCycles = New System.Windows.Forms.TextBox
        Me.cmdShift1 = New System.Windows.Forms.Button
        Me.cmdShift4 = New System.Windows.Forms.Button
        Me.cmdBinaryCounter = New System.Windows.Forms.Button
        Me.cmdKnightRider = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(240, 19)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(70, 19)
        Me.cmdRefresh.TabIndex = 0
        Me.cmdRefresh.Text = "Refresh"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Devices:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.D2XXUnit_NET.My.Resources.Resources.relay
        Me.PictureBox1.Location = New System.Drawing.Point(12, 79)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(70, 85)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.D2XXUnit_NET.My.Resources.Resources.relay
        Me.PictureBox2.Location = New System.Drawing.Point(88, 79)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(70, 85)
        Me.PictureBox2.TabIndex = 19
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.D2XXUnit_NET.My.Resources.Resources.relay
        Me.PictureBox3.Location = New System.Drawing.Point(164, 79)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(70, 85)
        Me.PictureBox3.TabIndex = 20
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = Global.D2XXUnit_NET.My.Resources.Resources.relay
        Me.PictureBox4.Location = New System.Drawing.Point(240, 79)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(70, 85)
        Me.PictureBox4.TabIndex = 21
        Me.PictureBox4.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(16, 41)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(292, 25)
        Me.lblStatus.TabIndex = 23
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOn_Relay_1
        '
        Me.cmdOn_Relay_1.Location = New System.Drawing.Point(12, 171)
        Me.cmdOn_Relay_1.Name = "cmdOn_Relay_1"
        Me.cmdOn_Relay_1.Size = New System.Drawing.Size(70, 23)
        Me.cmdOn_Relay_1.TabIndex = 24
        Me.cmdOn_Relay_1.Text = "On"
        Me.cmdOn_Relay_1.UseVisualStyleBackColor = True
        '
        'cmdOff_Relay_1
        '
        Me.cmdOff_Relay_1.Location = New System.Drawing.Point(12, 200)
        Me.cmdOff_Relay_1.Name = "cmdOff_Relay_1"
        Me.cmdOff_Relay_1.Size = New System.Drawing.Size(70, 23)
        Me.cmdOff_Relay_1.TabIndex = 25
        Me.cmdOff_Relay_1.Text = "Off"
        Me.cmdOff_Relay_1.UseVisualStyleBackColor = True
        '
        'cmdOff_Relay_2
        '
        Me.cmdOff_Relay_2.Location = New System.Drawing.Point(88, 200)
        Me.cmdOff_Relay_2.Name = "cmdOff_Relay_2"
        Me.cmdOff_Relay_2.Size = New System.Drawing.Size(70, 23)
        Me.cmdOff_Relay_2.TabIndex = 27
        Me.cmdOff_Relay_2.Text = "Off"
        Me.cmdOff_Relay_2.UseVisualStyleBackColor = True
        '
        'cmdOn_Relay_2
        '
        Me.cmdOn_Relay_2.Location = New System.Drawing.Point(88, 171)
        Me.cmdOn_Relay_2.Name = "cmdOn_Relay_2"
        Me.cmdOn_Relay_2.Size = New System.Drawing.Size(70, 23)
        Me.cmdOn_Relay_2.TabIndex = 26
        Me.cmdOn_Relay_2.Text = "On"
        Me.cmdOn_Relay_2.UseVisualStyleBackColor = True
        '
        'cmdOff_Relay_3
        '
        Me.cmdOff_Relay_3.Location = New System.Drawing.Point(164, 200)
        Me.cmdOff_Relay_3.Name = "cmdOff_Relay_3"
        Me.cmdOff_Relay_3.Size = New System.Drawing.Size(70, 23)
        Me.cmdOff_Relay_3.TabIndex = 29
        Me.cmdOff_Relay_3.Text = "Off"
        Me.cmdOff_Relay_3.UseVisualStyleBackColor = True
        '
        'cmdOn_Relay_3
        '
        Me.cmdOn_Relay_3.Location = New System.Drawing.Point(164, 171)
        Me.cmdOn_Relay_3.Name = "cmdOn_Relay_3"
        Me.cmdOn_Relay_3.Size = New System.Drawing.Size(70, 23)
        Me.cmdOn_Relay_3.TabIndex = 28
        Me.cmdOn_Relay_3.Text = "On"
        Me.cmdOn_Relay_3.UseVisualStyleBackColor = True
        '
        'cmdOff_Relay_4
        '
        Me.cmdOff_Relay_4.Location = New System.Drawing.Point(240, 200)
        Me.cmdOff_Relay_4.Name = "cmdOff_Relay_4"
        Me.cmdOff_Relay_4.Size = New System.Drawing.Size(70, 23)
        Me.cmdOff_Relay_4.TabIndex = 31
        Me.cmdOff_Relay_4.Text = "Off"
        Me.cmdOff_Relay_4.UseVisualStyleBackColor = True
        '
        'cmdOn_Relay_4
        '
        Me.cmdOn_Relay_4.Location = New System.Drawing.Point(240, 171)
        Me.cmdOn_Relay_4.Name = "cmdOn_Relay_4"
        Me.cmdOn_Relay_4.Size = New System.Drawing.Size(70, 23)
        Me.cmdOn_Relay_4.TabIndex = 30
        Me.cmdOn_Relay_4.Text = "On"
        Me.cmdOn_Relay_4.UseVisualStyleBackColor = True
        '
        'lstDevices
        '
        Me.lstDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDevices.FormattingEnabled = True
        Me.lstDevices.Location = New System.Drawing.Point(77, 19)
        Me.lstDevices.Name = "lstDevices"
        Me.lstDevices.Size = New System.Drawing.Size(157, 21)
        Me.lstDevices.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 250)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 14)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Delay (ms):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 281)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Cycles:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDelay
        '
        Me.txtDelay.Location = New System.Drawing.Point(76, 250)
        Me.txtDelay.Name = "txtDelay"
        Me.txtDelay.Size = New System.Drawing.Size(58, 20)
        Me.txtDelay.TabIndex = 35
        Me.txtDelay.Text = "400"
        '
        'txtCycles
        '
        Me.txtCycles.Location = New System.Drawing.Point(76, 281)
        Me.txtCycles.Name = "txtCycles"
        Me.txtCycles.Size = New System.Drawing.Size(58, 20)
        Me.txtCycles.TabIndex = 36
        Me.txtCycles.Text = "2"
        '
        'cmdShift1
        '
        Me.cmdShift1.Location = New System.Drawing.Point(152, 250)
        Me.cmdShift1.Name = "cmdShift1"
        Me.cmdShift1.Size = New System.Drawing.Size(58, 23)
        Me.cmdShift1.TabIndex = 37
        Me.cmdShift1.Text = "Shift 1"
        Me.cmdShift1.UseVisualStyleBackColor = True
        '
        'cmdShift4
        '
        Me.cmdShift4.Location = New System.Drawing.Point(152, 279)
        Me.cmdShift4.Name = "cmdShift4"
        Me.cmdShift4.Size = New System.Drawing.Size(58, 23)
        Me.cmdShift4.TabIndex = 38
        Me.cmdShift4.Text = "Shift 4"
        Me.cmdShift4.UseVisualStyleBackColor = True
        '
        'cmdBinaryCounter
        '
        Me.cmdBinaryCounter.Location = New System.Drawing.Point(216, 250)
        Me.cmdBinaryCounter.Name = "cmdBinaryCounter"
        Me.cmdBinaryCounter.Size = New System.Drawing.Size(94, 23)
        Me.cmdBinaryCounter.TabIndex = 39
        Me.cmdBinaryCounter.Text = "Binary Counter"
        Me.cmdBinaryCounter.UseVisualStyleBackColor = True
        '
        'cmdKnightRider
        '
        Me.cmdKnightRider.Location = New System.Drawing.Point(216, 279)
        Me.cmdKnightRider.Name = "cmdKnightRider"
        Me.cmdKnightRider.Size = New System.Drawing.Size(92, 23)
        Me.cmdKnightRider.TabIndex = 40
        Me.cmdKnightRider.Text = "Knight Rider"
        Me.cmdKnightRider.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 313)
        Me.Controls.Add(Me.cmdKnightRider)
        Me.Controls.Add(Me.cmdBinaryCounter)
        Me.Controls.Add(Me.cmdShift4)
        Me.Controls.Add(Me.cmdShift1)
        Me.Controls.Add(Me.txtCycles)
        Me.Controls.Add(Me.txtDelay)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstDevices)
        Me.Controls.Add(Me.cmdOff_Relay_4)
        Me.Controls.Add(Me.cmdOn_Relay_4)
        Me.Controls.Add(Me.cmdOff_Relay_3)
        Me.Controls.Add(Me.cmdOn_Relay_3)
        Me.Controls.Add(Me.cmdOff_Relay_2)
        Me.Controls.Add(Me.cmdOn_Relay_2)
        Me.Controls.Add(Me.cmdOff_Relay_1)
        Me.Controls.Add(Me.cmdOn_Relay_1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Name = "Form1"
        Me.Text = "Relay Control Center"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
