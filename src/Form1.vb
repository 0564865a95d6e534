Public Class Form1

    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' Each event adds one line and leaves the received bytes unread.
        BeginInvoke(Sub() txtLog.Text += ("Got Data" & vbNewLine))
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Val reads the label, and "∞" gives 0. At one tick per second, "1" becomes "0" and the
        ' next tick unlocks; ".5" becomes "-0.5" and the next tick unlocks. So both lock the
        ' buttons for about two seconds.
        If Val(lblTimeRemaining.Text) > 0 Then
            lblTimeRemaining.Text = Val(lblTimeRemaining.Text) - 1
        Else
            Timer1.Enabled = False
            grpControls.Enabled = True
            lblTimeRemaining.Text = "∞"
        End If

    End Sub


    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click
        lblTimeRemaining.Text = "1"
        Timer1.Enabled = True
        grpControls.Enabled = False
        ' The port is opened on each press and closed right after the write, so it is held only
        ' while one packet is sent.
        SerialPort1.Open()

        ' All five packets share their first 17 bytes and the four 0xFF bytes. Only index 17 and
        ' the last byte differ per button.
        Dim packet As Byte() = {&H7E, &H0, &H13, &H10, &H1, &H0, &H13, &HA2, &H0, &H40, &HA, &H3E, &HB6, &HB4, &H3F, &H1, &H0, &HAA, &HFF, &HFF, &HFF, &HFF, &H61}

        Try
            SerialPort1.Write(packet, 0, packet.Length)
        Finally
            SerialPort1.Close()
        End Try

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        lblTimeRemaining.Text = "1"
        Timer1.Enabled = True
        grpControls.Enabled = False

        SerialPort1.Open()
        ' 0x7e 0x00 0x13 0x10 0x01 0x00 0x13 0xa2 0x00 0x40 0x0a 0x3e 0xb6 0xb4 0x3f 0x01 0x00 0xcc 0xff 0xff 0xff 0xff 0x3f

        Dim packet As Byte() = {&H7E, &H0, &H13, &H10, &H1, &H0, &H13, &HA2, &H0, &H40, &HA, &H3E, &HB6, &HB4, &H3F, &H1, &H0, &HCC, &HFF, &HFF, &HFF, &HFF, &H3F}

        Try
            SerialPort1.Write(packet, 0, packet.Length)
        Finally
            SerialPort1.Close()
        End Try
    End Sub

    Private Sub btnBackward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackward.Click
        lblTimeRemaining.Text = "1"
        Timer1.Enabled = True
        grpControls.Enabled = False

        SerialPort1.Open()
        ' 0x7e 0x00 0x13 0x10 0x01 0x00 0x13 0xa2 0x00 0x40 0x0a 0x3e 0xb6 0xb4 0x3f 0x01 0x00 0xbb 0xff 0xff 0xff 0xff 0x50

        Dim packet As Byte() = {&H7E, &H0, &H13, &H10, &H1, &H0, &H13, &HA2, &H0, &H40, &HA, &H3E, &HB6, &HB4, &H3F, &H1, &H0, &HBB, &HFF, &HFF, &HFF, &HFF, &H50}

        Try
            SerialPort1.Write(packet, 0, packet.Length)
        Finally
            SerialPort1.Close()
        End Try

    End Sub

    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight.Click
        lblTimeRemaining.Text = ".5"
        Timer1.Enabled = True
        grpControls.Enabled = False


        SerialPort1.Open()
        ' 0x7e 0x00 0x13 0x10 0x01 0x00 0x13 0xa2 0x00 0x40 0x0a 0x3e 0xb6 0xb4 0x3f 0x01 0x00 0xee 0xff 0xff 0xff 0xff 0x1d

        Dim packet As Byte() = {&H7E, &H0, &H13, &H10, &H1, &H0, &H13, &HA2, &H0, &H40, &HA, &H3E, &HB6, &HB4, &H3F, &H1, &H0, &HEE, &HFF, &HFF, &HFF, &HFF, &H1D}

        Try
            SerialPort1.Write(packet, 0, packet.Length)
        Finally
            SerialPort1.Close()
        End Try
    End Sub

    Private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft.Click
        lblTimeRemaining.Text = ".5"
        Timer1.Enabled = True
        grpControls.Enabled = False

        SerialPort1.Open()
        ' 0x7e 0x00 0x13 0x10 0x01 0x00 0x13 0xa2 0x00 0x40 0x0a 0x3e 0xb6 0xb4 0x3f 0x01 0x00 0xdd 0xff 0xff 0xff 0xff 0x2e

        Dim packet As Byte() = {&H7E, &H0, &H13, &H10, &H1, &H0, &H13, &HA2, &H0, &H40, &HA, &H3E, &HB6, &HB4, &H3F, &H1, &H0, &HDD, &HFF, &HFF, &HFF, &HFF, &H2E}


        Try
            SerialPort1.Write(packet, 0, packet.Length)
        Finally
            SerialPort1.Close()
        End Try
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' This replaces the designer's "Log" text.
        txtLog.Text = "Program Started" & vbNewLine
    End Sub
End Class
