Imports System.IO
Imports System.IO.Ports
Imports Microsoft.Xna.Framework.Input

Public Class frmMain

    'This Project is*************"Pen4v3_VB3"**********************
    '"作成日 : 2013年5月" " 1日 
    '"変更日 : 2013年5月" "23日 "
    ' dat[0]= 9     , "<-"     left stick is left side
    ' dat[0]= 10    , "->"     left stick is right side
    ' dat[0]= 11    , "up"     left stick is up side
    ' dat[0]= 12    , "down"   left stick is down below
    ' dat[0]= 99    , "B center"  right sitck is center
    ' dat[0]= 23    , "<-"     right stick is left side
    ' dat[0]= 24    , "->"     right stick is right side
    ' dat[0]= 25    , "up"     right stick is up up
    ' dat[0]= 26    , "down"   right stick is down below 
    '--------------------------------------------
    ' END
    ' dat[0]=  3    , "A"     Button A
    ' dat[0]=  2    , "X"     Button X
    ' dat[0]=  7    , "Y"     Button Y
    ' dat[0]=  6    , "Y"     Button Y  
    ' dat[0]= 10    , "*"     Button *
    '***************************************
    'joystick 
    'ufc = 65, ufd = 66, ufe = 67, uff = 68, ufn = 78, ufs = 83, ufc_n = 98, ufd_n = 99, ufe_n = 100, uff_n = 101, ufn_n = 110, ufs_n = 115, X = 120, XX = 88, OO = 79, #= 35, O = 111, _ = 95, = = 61, - = 45

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '----------------------------
        '     ***JOYSTICK1 ***
        '----------------------------
        Dim joystick1state As GamePadState = GamePad.GetState(0)
        If Not joystick1state.IsConnected Then
            MessageBox.Show("Controller is not connected")
            End
        End If

        '寸法初期化
        Values.inits()

        Timer1.Enabled = True

        Dim portList() As String

        portList = SerialPort.GetPortNames()

        For i As Integer = 0 To portList.Length - 1
            comboSIO1.Items.Add(portList(i))
        Next

    End Sub

    Private Sub btnComswitch_Click(sender As System.Object, e As System.EventArgs) Handles btnComswitch.Click
        If Not SerialPort1.IsOpen Then
            Try
                ' The timer is stopped once the port opens, so only the serial handler moves the
                ' status history while connected. It is restarted after the port closes.
                SerialPort1.PortName = Me.comboSIO1.Text
                SerialPort1.Open()     'シリアルポートを開く
                Timer1.Enabled = False
            Catch ex As IO.IOException
                MsgBox("エラー！シリアルポート" & _
                       SerialPort1.PortName & _
                       "のオープンに失敗しました。", _
                       MsgBoxStyle.Information)
            Catch ex As UnauthorizedAccessException
                MsgBox("エラー！シリアルポート" & _
                       SerialPort1.PortName & _
                       "のオープンに失敗しました。", _
                       MsgBoxStyle.Information)
            Catch ex As ArgumentException
                MsgBox("エラー！シリアルポート" & _
                       Me.comboSIO1.Text & _
                       "のオープンに失敗しました。", _
                       MsgBoxStyle.Information)

            End Try

            ' The colour follows the real port state, not the attempt, so a failed open leaves it
            ' unchanged.
            If SerialPort1.IsOpen Then
                'シリアルポートがオープンしたならば
                'ボタンの背景色を変える
                btnComswitch.BackColor = Values.active_button_color

            End If
        Else
            Try
                Me.SerialPort1.Close()     'シリアルポートを閉じる
                Timer1.Enabled = True

            Catch ex As IO.IOException
                MsgBox("エラー！シリアルポートのクローズに失敗しました。", _
                       MsgBoxStyle.Information)
            End Try

            If Not SerialPort1.IsOpen Then
                'シリアルポートがクローズしたならば
                'ボタンの背景色を元に戻す
                btnComswitch.BackColor = Values.org_back_color
            End If

        End If

    End Sub
   
    Private Sub Timer1_Tick(
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Timer1.Tick

        Values.joypad_status1 = Values.joypad_status0
        Dim arm_dx As Single, arm_dy As Single, arm_dz As Single, Lx As Single, Ly As Single, status As Single

        clPadStatus.getcmd(status, Lx, Ly, arm_dx, arm_dy, arm_dz)

        Values.joypad_status0 = status

        ' On the display, a stick code repeated on two ticks shows "000". The serial reply needs
        ' three.
        If (Values.joypad_status0 = Values.joypad_status1) And Values.joypad_status0 >= 9 And Values.joypad_status0 <= 12 Then
            txtMessages.Text = "000" & vbCrLf
        Else
            txtMessages.Text = Format(Values.joypad_status0) & vbCrLf
        End If

        lblLX.Text = Lx.ToString
        lblLY.Text = Ly.ToString
        lblArm_dx.Text = arm_dx.ToString
        lblArm_dy.Text = arm_dy.ToString
        lblArm_dz.Text = arm_dz.ToString

    End Sub

    Private Sub btnEnd_Click(sender As System.Object, e As System.EventArgs) Handles btnEnd.Click
        End
    End Sub

    ''' <summary>
    ''' Runs for each batch of incoming data. Every byte of the batch is read in turn, and each 65 byte gets
    ''' a reply: exactly one command byte, plus three arm bytes when the status is 99.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        '----------------------------------------------------------------------------------
        'データを受信してすぐの場合はまだデータが受信バッファに到着していないことがある
        '受信したバイト数が1バイト未満ならばデータの到着を待つ
        'このサンプルでは受信バイトが一個(コマンドのみの場合)なのでBytesToRead<1とした
        '受信ファイルにこちらの送信ヘッダ(2バイト)を含めない設定（初期設定）ならBytesToRead<3とすればよい
        'その場合この下の行がSerialPort1.Read(data, 0, 3)となってデータバイトが2つわからないためコメントにしてある
        '----------------------------------------------------------------------------------
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While SerialPort1.BytesToRead < 1

        '----------------------------------------------------------------------------------
        'データ受信（受信バッファからバイト配列dataへ1バイト転送)
        'ヘッダ検出

        '変数宣言
        Dim data(64) As Byte

        ' One byte is taken at a time until the buffer is empty, so each request in a batch is answered.
        Do
            SerialPort1.Read(data, 0, 1)

            If data(0) = 65 Then

                ' Shifts the history so that status2 and status1 hold the two earlier requests before
                ' status0 is refreshed.
                Values.joypad_status2 = Values.joypad_status1
                Values.joypad_status1 = Values.joypad_status0

                Dim arm_dx As Single, arm_dy As Single, arm_dz As Single, Lx As Single, Ly As Single

                clPadStatus.getcmd(Values.joypad_status0, Lx, Ly, arm_dx, arm_dy, arm_dz)

                data(0) = Values.joypad_status0

                ' Stick codes 9 to 12 go out as 1, 2, 7 and 8. Every other status is sent unchanged,
                ' so it has to fit in a Byte (0 to 255).
                If Values.joypad_status0 = 9 Then
                    data(0) = 1
                End If

                If Values.joypad_status0 = 10 Then
                    data(0) = 2
                End If

                If Values.joypad_status0 = 11 Then
                    data(0) = 7
                End If

                If Values.joypad_status0 = 12 Then
                    data(0) = 8
                End If

                ' If the same stick code from 9 to 12 is read on three requests in a row, 0 is sent
                ' instead of the remapped byte. For example, 11, 11, 11 sends 0, while 12, 11 sends 7.
                If (Values.joypad_status0 = Values.joypad_status1) And (Values.joypad_status1 = Values.joypad_status2) And Values.joypad_status0 >= 9 And Values.joypad_status0 <= 12 Then
                    data(0) = 0
                End If

                SerialPort1.Write(data, 0, 1)


                ' After status 99, the arm values follow the command byte as three single bytes in the
                ' order dx, dy, dz. Each one has to lie between 0 and 255.
                If Values.joypad_status0 = 99 Then

                    System.Threading.Thread.Sleep(2)

                    data(0) = arm_dx
                    data(1) = arm_dy
                    data(2) = arm_dz

                    For k = 0 To 2
                        SerialPort1.Write(data, k, 1)
                    Next

                End If

            End If
        Loop While SerialPort1.BytesToRead > 0

    End Sub

End Class
