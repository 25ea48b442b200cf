<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each job of the window, through Form1 as the program creates it, with the stand-in board
''' attached or not.
''' </summary>
Public Class FormTests
    ''' <summary>
    ''' Every test starts here because DDS and FTD2XX keep their state in shared module fields that
    ''' the form and earlier tests change, and the assembly attribute above runs the tests one at a
    ''' time so that state is never shared between them.
    ''' </summary>
    Private Shared Function Start(ByVal attached As Boolean) As Form1
        ' The tests rely on this variable deciding whether opening the board by My_serial
        ' succeeds: set, the form can open and write; cleared, the open fails with status 1.
        Environment.SetEnvironmentVariable("FTD2XX_SERIAL", If(attached, My_serial, Nothing))
        ' The DDS state as a new process has it.
        L_or_M = False
        bpf = False
        ' DacSetsSignPib clears bit D4 (SIGN/PIB), turning the control word 2038 into 2028, so it
        ' is set back here for later tests.
        initialize0(4) = 1
        Dim form As New Form1
        form.Show()
        ' Handles the pending window messages so the form's start-up work is done before any
        ' assertion.
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' The On… handlers are protected, so they are found by name among the non-public instance
    ''' methods and called with the single event argument.
    ''' </summary>
    Private Shared Sub Raise(ByVal control As Control, ByVal name As String, ByVal e As EventArgs)
        control.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, New Object() {e})
    End Sub

    Private Shared Sub Wheel(ByVal form As Form1, ByVal delta As Integer)
        ' A delta of 120 is one notch of the wheel, and its sign sets the step's direction.
        Raise(form.Frequency, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, delta))
    End Sub

    <Fact>
    Public Sub StartOpensTheBoardAndRestoresStepAndFrequency()
        DDS_34.My.Settings.f0 = 12.345D
        DDS_34.My.Settings.delta_f = 5
        Using form = Start(True)
            Assert.True(form.write.Enabled)
            Assert.Equal("12.345000", form.Frequency.Text)
            Assert.Equal("5kHz", form.ComboBox1.Text)
            Assert.Equal(5D, delta_f)
        End Using
        DDS_34.My.Settings.f0 = 0
        ' A saved f0 of 0 makes the form start at 7.05 MHz.
        Using form = Start(True)
            Assert.Equal("7.050000", form.Frequency.Text)
        End Using
        ' Saved in the L band, below the H band's slider at the start.
        DDS_34.My.Settings.f0 = 0.3D
        Using form = Start(True)
            Assert.Equal(".300000", form.Frequency.Text)
            Assert.Equal(50, form.TrackBar1.Value)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithNoBoardDisablesTune()
        Using form = Start(False)
            Assert.False(form.write.Enabled)
            Assert.Equal("Open Failed status=1", form.echo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CloseSavesFrequencyClockAndStep()
        Dim form = Start(True)
        form.ComboBox1.Text = "9kHz"
        form.Frequency.Text = "21.5"
        DDS_34.My.Settings.delta_f = 1
        ' delta_f in the settings was changed after the step was chosen, so finding 9 afterwards
        ' shows that closing saves the chosen step.
        form.Button2.PerformClick()
        Assert.Equal(21.5D, DDS_34.My.Settings.f0)
        Assert.Equal(75, DDS_34.My.Settings.MCLK)
        Assert.Equal(9D, DDS_34.My.Settings.delta_f)
    End Sub

    <Fact>
    Public Sub TuneSendsTheWords()
        ' At 7.05 MHz the word is round(7.05e6 × 2^28 / 75e6) = 25232933; its low 14 bits are 1573
        ' (&H625) and its high bits 1540 (&H604), each sent with &H4000 set, hence 4625 and 4604.
        Using form = Start(True)
            form.Frequency.Text = "7.05"
            form.write.PerformClick()
            Assert.Equal("2038 4625 4604", form.echo.Text)
            ' The slider holds the frequency in units of 10 kHz, so 7.05 MHz is 705.
            Assert.Equal(705, form.TrackBar1.Value)
            ' Each of the three groups gives one opening SCLK byte, two bytes per digit and one
            ' closing FSYNC Or SCLK byte: 3 × 34 = 102.
            Assert.Equal(3 * (2 + 16 * 2), lngBytesWritten)
            form.Frequency.Text = "72"
            form.write.PerformClick()
            ' 72 MHz lies above the H band's 70 MHz, so the slider stops at its maximum while the
            ' word is still sent.
            Assert.Equal(7000, form.TrackBar1.Value)
            Assert.Equal("2038 68F6 7D70", form.echo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TuneWithTheBoardGoneReportsTheFailedWrite()
        Using form = Start(True)
            Environment.SetEnvironmentVariable("FTD2XX_SERIAL", Nothing)
            form.write.PerformClick()
            Assert.Equal("Write Failed status=1", form.echo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WheelStepsByTheChosenStepAndKeepsTheSliderInTheBand()
        Using form = Start(True)
            form.ComboBox1.Text = "100kHz"
            form.Frequency.Text = "7.05"
            Wheel(form, 120)
            Assert.Equal("7.150000", form.Frequency.Text)
            Assert.Equal(715, form.TrackBar1.Value)
            Wheel(form, -120)
            Assert.Equal("7.050000", form.Frequency.Text)
            Assert.Equal("2038 4625 4604", SendText)
            form.Frequency.Text = "69.95"
            ' 69.95 plus 0.1 gives 70.05, just over the band, so the slider is held at 7000 and
            ' the text is kept.
            Wheel(form, 120)
            Assert.Equal("70.050000", form.Frequency.Text)
            Assert.Equal(7000, form.TrackBar1.Value)
            form.Frequency.Text = "0.5"
            ' 0.5 less 0.1 is 0.4, below the band's 0.5, so the slider stays at 50.
            Wheel(form, -120)
            Assert.Equal(50, form.TrackBar1.Value)
        End Using
    End Sub

    <Fact>
    Public Sub SliderTunesItsFrequency()
        Using form = Start(True)
            form.TrackBar1.Value = 1000
            Raise(form.TrackBar1, "OnScroll", EventArgs.Empty)
            Assert.Equal("10.000000", form.Frequency.Text)
            Assert.Equal("2038 6222 4888", SendText)
        End Using
    End Sub

    <Fact>
    Public Sub BandButtonsSetTheLimits()
        Using form = Start(True)
            form.RadioButton1.Checked = True
            Assert.Equal(New Object() {0.1D, 8D, 10, 800, False}, New Object() {Lower_freq, Upper_freq, form.TrackBar1.Minimum, form.TrackBar1.Maximum, form.CheckBox3.Visible})
            form.RadioButton2.Checked = True
            Assert.Equal(New Object() {2.5D, 30D, 250, 3000, False}, New Object() {Lower_freq, Upper_freq, form.TrackBar1.Minimum, form.TrackBar1.Maximum, form.CheckBox3.Visible})
            form.RadioButton3.Checked = True
            Assert.Equal(New Object() {0.5D, 70D, 50, 7000, True}, New Object() {Lower_freq, Upper_freq, form.TrackBar1.Minimum, form.TrackBar1.Maximum, form.CheckBox3.Visible})
        End Using
    End Sub

    <Fact>
    Public Sub BpfSendsTheImageWord()
        Using form = Start(True)
            form.Frequency.Text = "7.05"
            ' With the filter on, the word is taken for MCLK less the output, 75 − 7.05 = 67.95
            ' MHz.
            form.CheckBox3.Checked = True
            Assert.Equal("2038 79DB 79FB", SendText)
            form.CheckBox3.Checked = False
            Assert.Equal("2038 4625 4604", SendText)
        End Using
    End Sub

    <Fact>
    Public Sub DacSetsSignPib()
        Using form = Start(True)
            form.Frequency.Text = "7.05"
            form.CheckBox1.Checked = True
            Assert.Equal("2028 4625 4604", SendText)
            form.CheckBox1.Checked = False
            Assert.Equal("2038 4625 4604", SendText)
        End Using
    End Sub

    <Fact>
    Public Sub StepListSetsAndSavesTheStep()
        Using form = Start(True)
            form.ComboBox1.Text = "100Hz"
            Assert.Equal(0.1D, delta_f)
            Assert.Equal(0.1D, DDS_34.My.Settings.delta_f)
        End Using
    End Sub

    <Fact>
    Public Sub TextWithNoDigitIsAnError()
        Using form = Start(True)
            form.Frequency.Text = "abc"
            Assert.Equal("error please input 0-9", form.echo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FrontEnableKeepsTheWindowOnTop()
        Using form = Start(True)
            form.CheckBox4.Checked = False
            Assert.False(form.TopMost)
            form.CheckBox4.Checked = True
            Assert.True(form.TopMost)
        End Using
    End Sub

    <Fact>
    Public Sub HiddenLBoxLoadsOnlyTheLsbs()
        Using form = Start(True)
            ' With L_or_M set, bit D13 (B28) is cleared from the control word, making it 0038, and
            ' only the low 14-bit word follows it.
            form.CheckBox2.Checked = True
            form.Frequency.Text = "7.05"
            form.write.PerformClick()
            Assert.Equal("0038 4625", form.echo.Text)
        End Using
    End Sub
End Class
