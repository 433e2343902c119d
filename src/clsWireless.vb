''' <summary>
''' Configures a wireless module over a serial port using fixed 8-byte ASCII frames, and reports the
''' module's replies as events. Each command method builds its frame from the matching property,
''' chooses a baud rate and hands the frame to WriteSerial. WriteSerial opens the port, starts a
''' 3-second watchdog timer and sends the frame. DataRecieve decodes the reply, copies any read-back
''' value into its property, raises the matching event, then stops the timer and closes the port. If
''' no usable reply arrives, the timer closes the port and raises ConnectError. The port, the timer
''' and the baud-rate field are shared by all commands, so only one exchange can be in progress at a
''' time.
''' </summary>
Public Class clsWireless
    ''' <summary>
    ''' One port object serves every command. WriteSerial reconfigures and opens it, and it closes
    ''' again either when a reply with non-empty command letters is decoded or when the watchdog
    ''' fires.
    ''' </summary>
    Private WithEvents sp As New IO.Ports.SerialPort
    ''' <summary>
    ''' Reply watchdog. WriteSerial starts it with the TimeOut interval, and it is stopped either by
    ''' a decoded reply or by its own Elapsed handler.
    ''' </summary>
    Private WithEvents tMonitoring As New Timers.Timer
    ''' <summary>
    ''' Baud rate used by the next WriteSerial. Every command method assigns it first, so a rate
    ''' chosen by an earlier ChangeMode never carries over.
    ''' </summary>
    Private iBaundRate As Integer = serial.BaundRate

    ''' <summary>
    ''' Mixes several kinds of constants: ASCII codes for framing bytes and command letters (STX 2,
    ''' ETX 3, 'C' 67, '0' 48), the two baud rates, the timeout in milliseconds, and byte offsets
    ''' into a reply.
    ''' </summary>
    Private Enum serial
        STX = 2
        ETX = 3
        C = 67
        H = 72
        P = 80
        I = 73
        N = 78
        W = 87
        D = 68
        A = 65
        M = 77
        S = 83
        Zero = 48
        BaundRate = 115200
        BaundRateChild = 38400
        ''' <summary>
        ''' Mode numbers accepted by ChangeMode.
        ''' </summary>
        Parent = 0
        Child = 1

        TimeOut = 3000

        ''' <summary>
        ''' Reply offsets. The command letters start at byte 1 and the result digit is byte 3. A
        ''' channel's two digits start at byte 5, and four-digit ID replies start at byte 3.
        ''' DataRecieve also builds its slice lengths from these values, e.g. Channel - 3 = 2.
        ''' </summary>
        Cmd = 1
        Result = 3

        Channel = 5
        Value = 3
    End Enum

    Public Event ChangeChRcv(ByRef b As Boolean)
    Public Event ChangePanRcv(ByRef b As Boolean)
    Public Event ChangeNodeRcv(ByRef b As Boolean)
    Public Event ChangeDstRcv(ByRef b As Boolean)
    Public Event ChangeModeRcv(ByRef b As Boolean)

    ''' <summary>
    ''' ReadChRcv, ReadPanRcv and ReadNodeRcv are raised only after the value read from the module
    ''' has been stored in the matching property.
    ''' </summary>
    Public Event ReadChRcv(ByRef b As Boolean)
    Public Event ReadPanRcv(ByRef b As Boolean)
    Public Event ReadNodeRcv(ByRef b As Boolean)
    Public Event ReadDstRcv(ByRef b As Boolean)

    Public Event ConnectError(ByRef s As String)

    Private _intCom As Integer
    ''' <summary>
    ''' Serial port number. WriteSerial opens "COM" followed by this value, so 3 opens COM3.
    ''' </summary>
    Public Property intCom As Integer
        Get
            intCom = Me._intCom
        End Get
        Set(value As Integer)
            Me._intCom = value
        End Set
    End Property

    Private _intNode As Integer
    Public Property intNode As Integer
        Get
            intNode = Me._intNode
        End Get
        Set(value As Integer)
            Me._intNode = value
        End Set
    End Property

    Private _intChannel As Integer
    ''' <summary>
    ''' ChangeChannel sends this value, and a CC reply in DataRecieve overwrites it. That write
    ''' happens on the port's worker thread.
    ''' </summary>
    Public Property intChannel As Integer
        Get
            intChannel = Me._intChannel
        End Get
        Set(value As Integer)
            Me._intChannel = value
        End Set
    End Property

    Private _intPANID As Integer
    ''' <summary>
    ''' Sent and read back as four ASCII digits; a PC reply replaces the stored value.
    ''' </summary>
    Public Property intPANID As Integer
        Get
            intPANID = Me._intPanID
        End Get
        Set(value As Integer)
            Me._intPanID = value
        End Set
    End Property

    Private _intDstid As Integer
    Public Property intDstid As Integer
        Get
            intDstid = Me._intDstid
        End Get
        Set(value As Integer)
            Me._intDstid = value
        End Set
    End Property

    '******************************
    ' チャンネル変更
    '******************************
    Public Sub ChangeChannel()

        ' Every command frame has the same 8-byte layout: STX, two command letters, four ASCII
        ' payload bytes, ETX.
        Dim TXD(7) As Byte

        iBaundRate = serial.BaundRate

        TXD(0) = serial.STX

        TXD(1) = serial.C                       'Cコマンド
        TXD(2) = serial.H                       'Cコマンド
        TXD(3) = serial.Zero                    '0

        TXD(4) = serial.Zero                    '0

        ' Splits the channel into two ASCII digits. For 25, Int(25 / 10) = 2 gives byte 50 ('2')
        ' and 25 Mod 10 = 5 gives byte 53 ('5'). Only channels 0 to 99 fit in two digits.
        TXD(5) = Int(Me.intChannel / 10) + serial.Zero
        TXD(6) = (Me.intChannel Mod 10) + serial.Zero

        TXD(7) = serial.ETX

        WriteSerial(TXD)
    End Sub

    '******************************
    ' チャンネル取得
    '******************************
    Public Sub GetChannel()

        Dim TXD(7) As Byte

        iBaundRate = serial.BaundRate

        TXD(0) = serial.STX

        TXD(1) = serial.C                       'Cコマンド
        TXD(2) = serial.C                       'Cコマンド
        TXD(3) = serial.Zero                    '0

        TXD(4) = serial.Zero                    '0

        ' A read command carries an all-zero payload; the value itself arrives in the CC reply.
        TXD(5) = serial.Zero                    '0
        TXD(6) = serial.Zero                    '0

        TXD(7) = serial.ETX

        WriteSerial(TXD)
    End Sub

    '******************************
    ' PANID変更
    '******************************
    Public Sub ChangePanID()

        Dim TXD(7) As Byte
        ' Holds the ID as four ASCII digits. ToString("0000") pads 123 to "0123", and code page
        ' 932 encodes each digit as one byte (48, 49, 50, 51). An ID above 9999 gives five digits,
        ' and only the first four are sent.
        Dim byteString As Byte()

        iBaundRate = serial.BaundRate

        'PANIDを10bit文字列にする
        byteString = System.Text.Encoding.GetEncoding(932).GetBytes(Me.intPANID.ToString("0000"))

        TXD(0) = serial.STX

        TXD(1) = serial.P                       'Pコマンド
        TXD(2) = serial.I                       'Iコマンド

        TXD(3) = byteString(0)
        TXD(4) = byteString(1)
        TXD(5) = byteString(2)
        TXD(6) = byteString(3)

        TXD(7) = serial.ETX

        WriteSerial(TXD)
    End Sub

    '******************************
    ' PANID取得
    '******************************
    Public Sub GetPanID()

        Dim TXD(7) As Byte

        iBaundRate = serial.BaundRate

        TXD(0) = serial.STX

        TXD(1) = serial.P                       'Pコマンド
        TXD(2) = serial.C                       'Cコマンド
        TXD(3) = serial.Zero                    '0

        TXD(4) = serial.Zero                    '0

        TXD(5) = serial.Zero                    '0
        TXD(6) = serial.Zero                    '0

        TXD(7) = serial.ETX

        WriteSerial(TXD)
    End Sub

    '******************************
    ' ノードID変更
    '******************************
    Public Sub ChangeNodeID()

        Dim TXD(7) As Byte
        ' Uses the same four-digit encoding as ChangePanID, here for intNode.
        Dim byteString As Byte()

        iBaundRate = serial.BaundRate

        'Nodeを10bit文字列にする
        byteString = System.Text.Encoding.GetEncoding(932).GetBytes(Me.intNode.ToString("0000"))

        TXD(0) = serial.STX

        TXD(1) = serial.N                       'Nコマンド
        TXD(2) = serial.W                       'Wコマンド

        TXD(3) = byteString(0)
        TXD(4) = byteString(1)
        TXD(5) = byteString(2)
        TXD(6) = byteString(3)

        TXD(7) = serial.ETX

        WriteSerial(TXD)
    End Sub

    '******************************
    ' ノードID取得
    '******************************
    Public Sub GetNodeID()

        Dim TXD(7) As Byte

        iBaundRate = serial.BaundRate

        TXD(0) = serial.STX

        TXD(1) = serial.N                       'Nコマンド
        TXD(2) = serial.C                       'Cコマンド
        TXD(3) = serial.Zero                    '0

        TXD(4) = serial.Zero                    '0

        TXD(5) = serial.Zero                    '0
        TXD(6) = serial.Zero                    '0

        TXD(7) = serial.ETX

        WriteSerial(TXD)
    End Sub

    '******************************
    ' Dst変更
    '******************************
    Public Sub ChangeDstID()

        Dim TXD(7) As Byte
        ' Uses the same four-digit encoding as ChangePanID, here for intDstid.
        Dim byteString As Byte()

        iBaundRate = serial.BaundRate

        'Dstを10bit文字列にする
        byteString = System.Text.Encoding.GetEncoding(932).GetBytes(Me.intDstid.ToString("0000"))

        TXD(0) = serial.STX

        TXD(1) = serial.D                       'Dコマンド
        TXD(2) = serial.A                       'Aコマンド

        TXD(3) = byteString(0)
        TXD(4) = byteString(1)
        TXD(5) = byteString(2)
        TXD(6) = byteString(3)

        TXD(7) = serial.ETX

        WriteSerial(TXD)
    End Sub

    '******************************
    ' Mode変更
    '******************************
    Public Sub ChangeMode(ByVal i As Integer)

        Dim TXD(7) As Byte

        ' Mode 0 (Parent) sends this frame at 38400 baud; any other mode number uses 115200.
        If i = serial.Parent Then
            iBaundRate = serial.BaundRateChild
        Else
            iBaundRate = serial.BaundRate
        End If

        TXD(0) = serial.STX

        TXD(1) = serial.M
        TXD(2) = serial.S
        TXD(3) = serial.Zero

        TXD(4) = serial.Zero
        TXD(5) = serial.Zero
        ' Sends the first character of the mode number's text, so 1 becomes byte 49 ('1').
        TXD(6) = Asc(CStr(i))

        TXD(7) = serial.ETX

        WriteSerial(TXD)
    End Sub

    '******************************
    ' データ受信処理
    '******************************
    Private Sub DataRecieve() Handles sp.DataReceived
        ' This runs on a SerialPort worker thread, not the UI thread, so handlers must marshal
        ' before touching forms. Any exception, including non-numeric digits, raises
        ' ConnectError and leaves the port open until the timer closes it.
        Try
            Dim RXD() As Byte
            Dim Cmd As String
            Dim RsltStr As String
            Dim Rslt As Boolean
            Dim Ch As String
            Dim PanID As String
            Dim NodeID As String
            Dim Mode As String

            ' A frame split across two events is read whole at the event that completes its
            ' 8 bytes; if the rest never comes, the timer ends the wait.
            If sp.BytesToRead < 8 Then Exit Sub
            ' Takes everything in the buffer. Bytes beyond the first 8 are consumed too, but only
            ' the first frame is decoded, and the fixed offsets assume STX sits at byte 0.
            ReDim RXD(0 To sp.BytesToRead - 1)
            sp.Read(RXD, 0, RXD.GetLength(0))

            'コマンドを文字列に変換
            Cmd = System.Text.Encoding.ASCII.GetString(RXD, serial.Cmd, serial.Channel - 3).TrimEnd(vbNullChar)
            '戻り値を文字列に変換
            RsltStr = System.Text.Encoding.ASCII.GetString(RXD, serial.Result, serial.Value - 2).TrimEnd(vbNullChar)
            '戻り値を判定
            Rslt = False
            ' Cmd is bytes 1 to 2 (offset Cmd, length Channel - 3 = 2). RsltStr is byte 3 (offset
            ' Result, length Value - 2 = 1). A "0" there counts as success; any other character
            ' gives False.
            If RsltStr = "0" Then
                Rslt = True
            Else
                Rslt = False
            End If

            '送られてきたコマンドによって処理をわける
            Select Case Cmd
                Case "CH"
                    RaiseEvent ChangeChRcv(Rslt)

                Case "PI"
                    RaiseEvent ChangePanRcv(Rslt)

                Case "NW"
                    RaiseEvent ChangeNodeRcv(Rslt)

                Case "DA"
                    RaiseEvent ChangeDstRcv(Rslt)

                Case "CC"
                    '戻り値を文字列に変換
                    Ch = System.Text.Encoding.ASCII.GetString(RXD, serial.Channel, serial.Channel - 3).TrimEnd(vbNullChar)
                    ' A CC reply carries the channel in bytes 5 to 6. For example, "07" parses to
                    ' 7 and is stored before ReadChRcv is raised. A non-digit byte makes Parse
                    ' throw, which leads to ConnectError.
                    intChannel = Integer.Parse(Ch)

                    RaiseEvent ReadChRcv(Rslt)

                Case "PC"
                    '戻り値を文字列に変換
                    PanID = System.Text.Encoding.ASCII.GetString(RXD, serial.Value, serial.Value + 1).TrimEnd(vbNullChar)
                    ' A PC reply holds the PAN ID in bytes 3 to 6, so byte 3 is both the result
                    ' flag and the first ID digit. "0123" gives 123 with a True result, while a
                    ' first digit other than '0' reports False.
                    intPANID = Integer.Parse(PanID)

                    RaiseEvent ReadPanRcv(Rslt)

                Case "NC"
                    '戻り値を文字列に変換
                    NodeID = System.Text.Encoding.ASCII.GetString(RXD, serial.Value, serial.Value + 1).TrimEnd(vbNullChar)
                    ' Uses the same layout as the PC reply: bytes 3 to 6 parsed into intNode.
                    intNode = Integer.Parse(NodeID)

                    RaiseEvent ReadNodeRcv(Rslt)

                Case "MS"
                    '戻り値を文字列に変換
                    Mode = System.Text.Encoding.ASCII.GetString(RXD, serial.Value, serial.Value + 1).TrimEnd(vbNullChar)

                    ' Only the result flag is passed on; the decoded Mode text goes nowhere.
                    RaiseEvent ChangeModeRcv(Rslt)
            End Select

            ' Any non-empty command ends the exchange, including letters that match no Case. An
            ' empty one leaves the timer running until it times out.
            If Not Cmd = String.Empty Then
                tMonitoring.Stop()
                sp.Close()
            End If

        Catch ex As Exception
            RaiseEvent ConnectError("")
        End Try
    End Sub

    '******************************
    ' シリアル通信
    '******************************
    Private Sub WriteSerial(ByVal txd As Byte())
        Try
            With sp
                ' These settings are applied while the port is closed. If the previous command's
                ' port is still open, setting PortName throws and ConnectError is raised. Wait for
                ' a reply or timeout before sending the next command.
                .PortName = "COM" & intCom.ToString()            'ポート
                .BaudRate = iBaundRate                       'ボーレート
                .Parity = IO.Ports.Parity.None              'パリティチェックナシ
                .DataBits = 8                               'データビット
                .StopBits = IO.Ports.StopBits.One           'ストップビット

                tMonitoring.Interval = serial.TimeOut
                ' The timer starts before Open, so the 3000 ms limit covers opening, sending and
                ' the reply.
                tMonitoring.Start()

                .Open()

                'データ送信
                .Write(txd, 0, txd.GetLength(0))
            End With

        Catch ex As Exception
            ' Open and write failures raise ConnectError with an empty string; only the timeout
            ' path passes a message.
            RaiseEvent ConnectError("")
        End Try

    End Sub

    '******************************
    ' 応答のタイムアウト発生
    '******************************
    Private Sub tMonitoring_Elapsed() Handles tMonitoring.Elapsed
        ' Runs on a thread-pool thread once 3000 ms pass without a decoded reply. It closes the
        ' port so the next command can reopen it.
        sp.Close()
        tMonitoring.Stop()

        RaiseEvent ConnectError(My.Resources.msgConnectFailure)
    End Sub

End Class
