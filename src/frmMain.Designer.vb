<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Me.txtMessages = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnComswitch = New System.Windows.Forms.Button()
        Me.lblComPortNo = New System.Windows.Forms.Label()
        Me.lblLX = New System.Windows.Forms.Label()
        Me.lblLY = New System.Windows.Forms.Label()
        Me.comboSIO1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblArm_dx = New System.Windows.Forms.Label()
        Me.lblArm_dy = New System.Windows.Forms.Label()
        Me.lblArm_dz = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtMessages
        '
        Me.txtMessages.Location = New System.Drawing.Point(12, 47)
        Me.txtMessages.Multiline = True
        Me.txtMessages.Name = "txtMessages"
        Me.txtMessages.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMessages.Size = New System.Drawing.Size(348, 191)
        Me.txtMessages.TabIndex = 0
        Me.txtMessages.Text = "接続前にＪｏｙＰａを操作すると、コマンドがここに表示されます。"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 57600
        Me.SerialPort1.PortName = "COM7"
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(442, 206)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(56, 32)
        Me.btnEnd.TabIndex = 1
        Me.btnEnd.Text = "終　了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(372, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Left Stick X ="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(372, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Left Stick Y ="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(372, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "arm_dx"
        '
        'btnComswitch
        '
        Me.btnComswitch.Location = New System.Drawing.Point(374, 206)
        Me.btnComswitch.Name = "btnComswitch"
        Me.btnComswitch.Size = New System.Drawing.Size(56, 32)
        Me.btnComswitch.TabIndex = 15
        Me.btnComswitch.Text = "接続"
        Me.btnComswitch.UseVisualStyleBackColor = True
        '
        'lblComPortNo
        '
        Me.lblComPortNo.AutoSize = True
        Me.lblComPortNo.Location = New System.Drawing.Point(12, 9)
        Me.lblComPortNo.Name = "lblComPortNo"
        Me.lblComPortNo.Size = New System.Drawing.Size(88, 12)
        Me.lblComPortNo.TabIndex = 16
        Me.lblComPortNo.Text = "COMポート番号："
        '
        'lblLX
        '
        Me.lblLX.AutoSize = True
        Me.lblLX.Location = New System.Drawing.Point(455, 9)
        Me.lblLX.Name = "lblLX"
        Me.lblLX.Size = New System.Drawing.Size(11, 12)
        Me.lblLX.TabIndex = 17
        Me.lblLX.Text = "0"
        '
        'lblLY
        '
        Me.lblLY.AutoSize = True
        Me.lblLY.Location = New System.Drawing.Point(455, 33)
        Me.lblLY.Name = "lblLY"
        Me.lblLY.Size = New System.Drawing.Size(11, 12)
        Me.lblLY.TabIndex = 18
        Me.lblLY.Text = "0"
        '
        'comboSIO1
        '
        Me.comboSIO1.FormattingEnabled = True
        Me.comboSIO1.Location = New System.Drawing.Point(106, 6)
        Me.comboSIO1.Name = "comboSIO1"
        Me.comboSIO1.Size = New System.Drawing.Size(84, 20)
        Me.comboSIO1.TabIndex = 19
        Me.comboSIO1.Text = "COM7"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(372, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 12)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "arm_dy"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(372, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 12)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "arm_dz"
        '
        'lblArm_dx
        '
        Me.lblArm_dx.AutoSize = True
        Me.lblArm_dx.Location = New System.Drawing.Point(455, 58)
        Me.lblArm_dx.Name = "lblArm_dx"
        Me.lblArm_dx.Size = New System.Drawing.Size(11, 12)
        Me.lblArm_dx.TabIndex = 22
        Me.lblArm_dx.Text = "0"
        '
        'lblArm_dy
        '
        Me.lblArm_dy.AutoSize = True
        Me.lblArm_dy.Location = New System.Drawing.Point(455, 81)
        Me.lblArm_dy.Name = "lblArm_dy"
        Me.lblArm_dy.Size = New System.Drawing.Size(11, 12)
        Me.lblArm_dy.TabIndex = 23
        Me.lblArm_dy.Text = "0"
        '
        'lblArm_dz
        '
        Me.lblArm_dz.AutoSize = True
        Me.lblArm_dz.Location = New System.Drawing.Point(455, 104)
        Me.lblArm_dz.Name = "lblArm_dz"
        Me.lblArm_dz.Size = New System.Drawing.Size(11, 12)
        Me.lblArm_dz.TabIndex = 24
        Me.lblArm_dz.Text = "0"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 261)
        Me.Controls.Add(Me.lblArm_dz)
        Me.Controls.Add(Me.lblArm_dy)
        Me.Controls.Add(Me.lblArm_dx)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.comboSIO1)
        Me.Controls.Add(Me.lblLY)
        Me.Controls.Add(Me.lblLX)
        Me.Controls.Add(Me.lblComPortNo)
        Me.Controls.Add(Me.btnComswitch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.txtMessages)
        Me.Name = "frmMain"
        Me.Text = "Pen4v3_vb3"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMessages As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnComswitch As System.Windows.Forms.Button
    Friend WithEvents lblComPortNo As System.Windows.Forms.Label
    Friend WithEvents lblLX As System.Windows.Forms.Label
    Friend WithEvents lblLY As System.Windows.Forms.Label
    Friend WithEvents comboSIO1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblArm_dx As System.Windows.Forms.Label
    Friend WithEvents lblArm_dy As System.Windows.Forms.Label
    Friend WithEvents lblArm_dz As System.Windows.Forms.Label

End Class
