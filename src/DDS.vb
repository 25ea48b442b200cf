''' <summary>
''' The AD9834's tuning state, the words that set its frequency and their serial writing on the
''' board's pins.
''' </summary>
Module DDS
    Public f0 As Decimal
    ' The step of the wheel in kHz.
    Public delta_f As Decimal
    ' The synthesizer's clock in Hz.
    Public MCLK As Integer
    ' The band's limits in MHz.
    Public Lower_freq As Decimal
    Public Upper_freq As Decimal
    ' Loads only the 14 LSBs of FREQ0.
    Public L_or_M As Boolean
    ' The H band's band-pass filter, which passes the image at MCLK less the output.
    Public bpf As Boolean
    Public send_freq As String
    Public SendText As String
    ' The control register, initialize0(n) being bit Dn: &H2038 is B28, OPBITEN, SIGN/PIB and DIV2.
    Public initialize0() As Integer = {0, 0, 0, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0, 1, 0, 0}

    ' Pins of the FT232R's data bus.
    Private Const SCLK As Byte = 1
    Private Const SDATA As Byte = 2
    Private Const FSYNC As Byte = 4

    ' Puts into send_freq the control word and FREQ0's words for freq in MHz, as groups of 16
    ' binary digits.
    Public Sub SetDatas(ByVal freq As Decimal)
        Dim output As Decimal = freq * 1000000
        If bpf Then output = MCLK - output
        Dim word As Long = Math.Round(output * 268435456 / MCLK)
        Dim control As Integer = 0
        For n As Integer = 0 To 15
            control = control Or (initialize0(n) << n)
        Next
        If L_or_M Then control = control And Not &H2000
        send_freq = Bits(control) & " " & Bits(&H4000 Or (word And &H3FFF))
        If Not L_or_M Then send_freq = send_freq & " " & Bits(&H4000 Or ((word >> 14) And &H3FFF))
    End Sub

    Private Function Bits(ByVal value As Integer) As String
        Return Convert.ToString(value, 2).PadLeft(16, "0"c)
    End Function

    ' Clocks the groups out MSB first, each while FSYNC is low, and puts the words sent in hex into
    ' SendText.
    Public Sub SetFrequency(ByVal groups As String)
        Dim pins As New List(Of Byte)
        Dim words As New List(Of String)
        For Each group As String In groups.Split(" "c)
            pins.Add(SCLK)
            For Each digit As Char In group
                Dim data As Byte = If(digit = "1"c, SDATA, 0)
                pins.Add(data Or SCLK)
                pins.Add(data)
            Next
            pins.Add(FSYNC Or SCLK)
            words.Add(Convert.ToInt32(group, 2).ToString("X4"))
        Next
        ftstatus = Open_USB_Device_By_Serial_Number(My_serial)
        ftstatus = FT_SetBitMode(lngHandle, 7, 1)
        ftstatus = FT_SetBaudRate(lngHandle, 30000)
        ftstatus = FT_Write(lngHandle, pins.ToArray(), pins.Count, lngBytesWritten)
        If ftstatus <> 0 Then
            SendText = "Write Failed status=" & ftstatus
        Else
            SendText = String.Join(" ", words)
        End If
        ftstatus = FT_Close(lngHandle)
    End Sub
End Module
