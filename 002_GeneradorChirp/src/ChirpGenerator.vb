' A form control that builds one period of a decaying sine burst as 16-bit samples and streams it
' out repeatedly. The Frequency, Power, T_Decay and ChirpPeriod setters sync their scroll bars and
' labels, then rebuild the buffer through CalculateSignal right away. A SamplingFrequency change
' only clears mSignalIsGenerated, so the buffer is rebuilt on the next OutputPacket call. The
' scroll handlers route user input back through those same setters. OutputPacket copies samples
' cyclically from the buffer, and a per-instance static counter carries the play position across
' calls.
Partial Public Class ChirpGenerator

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private mInternalBuffer() As Short
    Private mBufSize As Integer

    Private mSamplingFrequency As Integer = 8000
    Private mFrequency As Integer = 1000
    Private mPower As Double = 0
    Private mSignalIsGenerated As Boolean = False
    Private mDecayTime As Integer = 10
    <System.ComponentModel.Category("Signal"), System.ComponentModel.DefaultValue(GetType(Integer), "8000"), System.ComponentModel.Description("Sampling frequency of the desired signal")> Public Property SamplingFrequency() As Integer
        Get
            Return Me.mSamplingFrequency
        End Get
        Set(ByVal Value As Integer)
            If Value >= 8000 And Value <= 96000 Then
                Me.mSamplingFrequency = Value
                ' Keeps the frequency bar at or below Nyquist. mPeriodSamples is not rescaled, so
                ' ChirpPeriod's reported length changes: 160 samples at 16000 Hz reads as 10 ms.
                Me.CtrlFrequency.Maximum = Value \ 2
                Me.mSignalIsGenerated = False
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Signal"), System.ComponentModel.DefaultValue(GetType(Integer), "1000"), System.ComponentModel.Description("Frequency of the desired signal")> Public Property Frequency() As Integer
        Get
            Return Me.mFrequency
        End Get
        Set(ByVal Value As Integer)
            ' Accepts only 100 Hz up to half the sampling rate, which is 4000 Hz at the default
            ' 8000.
            If Value >= 100 And Value <= (Me.mSamplingFrequency / 2) Then
                Me.mFrequency = Value
                Me.CtrlFrequency.Value = Value
                Me.lblFrequency.Text = Format(Me.mFrequency / 1000, "0.0 kHz")
                CalculateSignal()
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Signal"), System.ComponentModel.DefaultValue(GetType(Integer), "-100"), System.ComponentModel.Description("Relative output level of the signal in decibels")> Public Property Power() As Double
        Get
            Return Me.mPower
        End Get
        Set(ByVal Value As Double)
            If (Value >= -100) And (Value <= 0) Then
                Me.mPower = Value
                Me.CtrlPower.Value = CInt(Value)
                Me.lblPower.Text = Format(Value, "0 dB")
                CalculateSignal()
            End If
        End Set
    End Property
    <System.ComponentModel.Category("Signal"), System.ComponentModel.DefaultValue(GetType(Integer), "10"), System.ComponentModel.Description("Time the signal takes to fall to the 10% of amplitude (in ms)")> Public Property T_Decay() As Double
        Get
            ' This clamp keeps the decay divisor non-zero.
            If Me.mDecayTime < 1 Then Me.mDecayTime = 1
            Return Me.mDecayTime
        End Get
        Set(ByVal Value As Double)
            If Value <= 100 And Value > 1 Then
                ' CInt rounds a fractional value, and a value of exactly 1 is rejected.
                Me.mDecayTime = CInt(Value)
                Me.CtrlDecay.Value = CInt(Value)
                Me.LblDecay.Text = Format(Value, "000 ms")
                CalculateSignal()
            End If
        End Set
    End Property
    Private mPeriodSamples As Integer = 160
    <System.ComponentModel.Category("Signal"), System.ComponentModel.DefaultValue(GetType(Integer), "20"), System.ComponentModel.Description("Period of the Chirp (in ms)")> Public Property ChirpPeriod() As Integer
        Get
            ' Converts the stored sample count back to milliseconds, so 160 samples at 8000 Hz
            ' gives 20 ms.
            Return CInt(mPeriodSamples * 1000 / Me.mSamplingFrequency)
        End Get
        Set(ByVal Value As Integer)
            If Value <= 1000 And Value > 1 Then
                ' Turns milliseconds into samples at the current rate, so 20 ms at 8000 Hz gives
                ' 160 samples.
                mPeriodSamples = CInt(Value * (Me.mSamplingFrequency / 1000))
                Me.LblPeriod.Text = Format(Value, "000 ms")
                CalculateSignal()
            End If
        End Set
    End Property
    Private Sub CalculateSignal()
        Dim i As Integer
        Dim recTime As Double

        Dim omega, amplitude As Double
        Dim samp As Integer

        ReDim mInternalBuffer(mPeriodSamples - 1)
        mBufSize = mPeriodSamples
        ' Angular frequency 2π·f, in radians per second.
        omega = 6.283185318 * mFrequency

        ' Power 0 gives amplitude 1 (full scale, 32767), and -20 gives 1/10, so samp is about
        ' 3276.
        amplitude = 10 ^ (mPower / 20)

        ' Int truncates toward zero, so the peak never exceeds Short.MaxValue.
        samp = CInt(Int(Short.MaxValue * amplitude))
        For i = 0 To mPeriodSamples - 1
            recTime = i * (1 / Me.mSamplingFrequency)

            Try
                ' The envelope is exp(-t/τ) with τ = T_Decay/2302 seconds, and it reaches 0.1 when
                ' t = τ·ln10 ≈ T_Decay ms. For T_Decay 10, τ ≈ 4.34 ms, and at t = 10 ms the
                ' envelope is exp(-2.30) ≈ 0.1.
                mInternalBuffer(i) = CShort(samp * Math.Sin(omega * recTime) * Math.Exp(-recTime / (T_Decay / 2302)))
            Catch e As Exception
                MsgBox("Chirp signal generation error", MsgBoxStyle.Critical)
            End Try
        Next
        mSignalIsGenerated = True
    End Sub

    Private Sub Power_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtrlPower.Scroll
        Me.Power = Me.CtrlPower.Value
    End Sub

    Private Sub Frequency_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtrlFrequency.Scroll

        ' Snaps the bar to whole 100 Hz steps, so 1234 becomes 1200, before the value goes through
        ' the Frequency setter.
        Me.CtrlFrequency.Value = CInt(Int(Me.CtrlFrequency.Value / 100) * 100)

        Me.Frequency = Me.CtrlFrequency.Value
    End Sub

    Private Sub CtrlDecay_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtrlDecay.Scroll
        Me.T_Decay = Me.CtrlDecay.Value
    End Sub

    Private Sub CtrlPeriod_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtrlPeriod.Scroll
        Me.ChirpPeriod = Me.CtrlPeriod.Value
    End Sub

    ''' <summary>
    ''' Buffer must hold at least NumSamples. The output wraps around the period, so with a
    ''' 160-sample buffer a 200-sample request returns samples 0–159 and then 0–39.
    ''' </summary>
    Public Sub OutputPacket(ByRef Buffer() As Short, ByVal NumSamples As Integer)
        Dim i As Integer
        ' Static keeps the read position between calls, so successive packets continue the
        ' waveform without a jump.
        Static InternalCount As Integer = 0
        If mSignalIsGenerated = False Then
            CalculateSignal()
        End If

        For i = 0 To NumSamples - 1
            ' Resets the position if a rebuild has shrunk the buffer below the saved index.
            If InternalCount >= mBufSize Then
                InternalCount = 0
            End If
            Buffer(i) = mInternalBuffer(InternalCount)
            InternalCount += 1
            If InternalCount = Me.mBufSize Then
                InternalCount = 0
            End If

        Next
    End Sub
End Class
