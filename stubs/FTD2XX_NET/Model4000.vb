' STAND-IN: a plain simulated Model 4000 amplifier at the end of a SimulatedCable. It answers each message
' that ElreNex sends at once, from its own state: every answer is &H81, the command, a status byte, the
' data, &H81. Tests may set up and read its state through these fields.
Public Class Model4000

    Public NumBoxes As Byte = 1
    Public FirmwareVersion As String = "4000 v1.07"
    Public InstrumentName As String = "Model 4000"
    Public SerialNumber As String
    ''' <summary>
    ''' Set up for DB25 chaining: the identity answers &amp;HCE and the hardware configuration 206.
    ''' </summary>
    Public ChainedByDB25 As Boolean
    ''' <summary>
    ''' The hardware configuration answer but its closing &amp;H81: status at byte 2, the table choice in
    ''' byte 5 bits 0-1, four tables of 24 (mantissa, exponent) pairs from byte 131, 48 bytes apart.
    ''' </summary>
    Public ReadOnly HardwareConfig(322) As Byte
    ''' <summary>
    ''' Boxes 0-7: 32 channels of two bytes. First byte bit 0 Off, bits 1-3 HighPass, bit 4 line frequency,
    ''' bit 5 Notch; second byte bits 0-2 LowPass, bits 3-5 Gain. Box 8: one byte of globals, bit 3 the
    ''' reference, bit 2 calibration on, bits 0-1 calibration size. A box set to Nothing fails to load.
    ''' </summary>
    Public ReadOnly Flash(8)() As Byte
    ''' <summary>
    ''' The settings in force, in the layout of Flash, as last sent by block or by channel.
    ''' </summary>
    Public ReadOnly Live(8)() As Byte
    Private loaded() As Byte

    Public Sub New()
        Dim table() As Byte = {1, &H41, 1, 0, 3, 0, 1, 1, 3, 1, 1, 2, 3, 2, 5, 2,
                               1, 2, 3, 2, 5, 2, 1, 3, 3, 3, 5, 3, 1, 4, 2, 4,
                               1, 0, 2, 0, 5, 0, 1, 1, 2, 1, 5, 1, 1, 2, 2, 2}
        HardwareConfig(0) = &H81
        HardwareConfig(1) = &HAA
        HardwareConfig(2) = &HAB
        For k As Integer = 0 To 3
            table.CopyTo(HardwareConfig, 131 + k * 48)
        Next
        For box As Integer = 0 To 8
            Flash(box) = New Byte(If(box < 8, 63, 0)) {}
            For i As Integer = 0 To Flash(box).Length - 2 Step 2
                Flash(box)(i) = 2 << 1
                Flash(box)(i + 1) = (3 << 3) Or 5
            Next
            Live(box) = CType(Flash(box).Clone(), Byte())
        Next
    End Sub

    Friend Function Receive(ByVal message As Byte()) As Byte()
        Dim cmd As Byte = message(0)
        Select Case cmd
            Case &HA8
                Return Answer(cmd, If(ChainedByDB25, &HCE, &HA9), NumBoxes)
            Case &HA4
                Return Answer(cmd, &HA5, Text(FirmwareVersion))
            Case &HA2
                Return Answer(cmd, &HA3, Text(SerialNumber))
            Case &HA6
                Return Answer(cmd, &HA7, Text(InstrumentName))
            Case &HAA
                Dim reply() As Byte = Answer(cmd, HardwareConfig(2), HardwareConfig.Skip(3).ToArray())
                reply(2) = If(ChainedByDB25, CByte(206), HardwareConfig(2))
                Return reply
            Case &HB2
                If Flash(message(1)) Is Nothing Then Exit Select
                loaded = CType(Flash(message(1)).Clone(), Byte())
                Return Answer(cmd, 194)
            Case &HB1
                If loaded IsNot Nothing Then Return Answer(cmd, &HC1, loaded)
            Case &HB3, &HB4
                Dim block() As Byte = If(cmd = &HB3, Flash, Live)(message(1))
                Array.Copy(message, 2, block, 0, block.Length)
                Return Answer(cmd, 195)
            Case &HB5
                Dim digit = Function(i As Integer) CByte(message(i) - 48)
                If message(1) = 0 And message(2) = 0 Then
                    Live(8)(0) = (Live(8)(0) And &HF8) Or (digit(3) << 2) Or digit(4)
                    Return Answer(cmd, 198)
                End If
                Dim row As Integer = Convert.ToInt32(Chr(message(1)) & Chr(message(2)), 16)
                Dim channel() As Byte = Live(row \ 32)
                channel((row Mod 32) * 2) = (digit(6) << 5) Or (digit(5) << 4) Or (digit(4) << 1) Or digit(3)
                channel((row Mod 32) * 2 + 1) = (digit(9) << 3) Or digit(8)
                Live(8)(0) = (Live(8)(0) And &HF7) Or (digit(7) << 3)
                Return Answer(cmd, 197)
            Case &HAC, &HAE
                Dim value As String = System.Text.Encoding.ASCII.GetString(message, 1, Array.IndexOf(message, CByte(0), 1) - 1)
                If cmd = &HAC Then InstrumentName = value Else SerialNumber = value
                Return Answer(cmd, cmd + 1)
            Case &HB7
                NumBoxes = message(1)
                Return Answer(cmd, 199)
        End Select
        Return Answer(cmd, 205)
    End Function

    Private Shared Function Text(ByVal value As String) As Byte()
        Return System.Text.Encoding.ASCII.GetBytes(value & ChrW(0))
    End Function

    Private Shared Function Answer(ByVal cmd As Byte, ByVal status As Byte, ParamArray data() As Byte) As Byte()
        Return New Byte() {&H81, cmd, status}.Concat(data).Concat({CByte(&H81)}).ToArray()
    End Function

End Class
