''' <summary>
''' Holds shared button colors and three joypad status integers; inits copies btnComswitch's current
''' back color from frmMain's default instance, sets YellowGreen as the active color, and zeroes all
''' three statuses.
''' </summary>
Public Class Values

    Public Shared org_back_color As Color
    Public Shared active_button_color As Color
    Public Shared joypad_status0 As Integer
    Public Shared joypad_status1 As Integer
    Public Shared joypad_status2 As Integer

    Public Shared Sub inits()
        org_back_color = My.Forms.frmMain.btnComswitch.BackColor
        active_button_color = Color.YellowGreen
        joypad_status0 = 0
        joypad_status1 = 0
        joypad_status2 = 0
    End Sub

End Class
