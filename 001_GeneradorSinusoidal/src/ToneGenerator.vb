' Generates a sine tone as a user control and hands it out in packets of 16-bit samples. Changing
' Frequency or Power recalculates the stored tone at once and raises OnCalculatedTone. Changing
' SamplingFrequency only marks the tone stale, so the next OutputPacket recalculates it. The
' stored buffer holds a whole number of tone periods, so OutputPacket can loop over it without a
' jump at the wrap.
Imports System.ComponentModel

Public Class ToneGenerator

    'Signal Storage
    Private mInternalBuffer() As Int16
    Private mBufSize As Integer

    'Properties
    Private mSamplingFrequency As Integer = 8000
    Private mFrequency As Integer = 1000
    Private mPower As Double = 0
    Private mSignalIsCalculated As Boolean = False

    'Events
    Public Event OnCalculatedTone()

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    <Category("Signal")> _
    <Description("Samplinf frequency of the generated signal")> _
    <DefaultValue(GetType(Int32), "8000")> _
    Public Property SamplingFrequency() As Integer
        Get
            Return mSamplingFrequency
        End Get

        Set(ByVal value As Integer)
            ' Values outside 8000 to 96000 are ignored. The slider's maximum follows the Nyquist
            ' limit, Fs\2.
            If (value >= 8000) AndAlso (value <= 96000) Then
                mSamplingFrequency = value
                CtrlFrequency.Maximum = value \ 2
                mSignalIsCalculated = False
            End If
        End Set
    End Property


    <Category("Signal")> _
    <Description("Frequency of the tone")> _
    <DefaultValue(GetType(Int32), "1000")> _
    Public Property Frequency() As Integer
        Get
            Return mFrequency
        End Get

        Set(ByVal value As Integer)
            If (value >= 100) Then
                ' The tone is accepted only up to half the sampling rate. For example, at 8000 Hz
                ' the highest tone is 4000 Hz.
                If (value <= mSamplingFrequency / 2) Then
                    mFrequency = value
                    CtrlFrequency.Value = value
                    lblFrequency.Text = Format(mFrequency / 1000, "0.0 kHz")
                    ToneCalculation()
                End If
            End If
        End Set
    End Property

    <Category("Signal")> _
    <Description("Relative output power in decibels")> _
    <DefaultValue(GetType(Int32), "-100")> _
    Public Property Power() As Double
        Get
            Return mPower
        End Get

        Set(ByVal value As Double)
            If (value >= -100) AndAlso (value <= 0) Then
                mPower = value
                CtrlPower.Value = CInt(value)
                lblPower.Text = Format(value, "0 dB")
                ToneCalculation()
            End If
        End Set
    End Property


    <Category("Signal")> _
    <Description("Indicates if the tone is calculated")> _
    Public ReadOnly Property SignalIsCalculated() As Boolean
        Get
            Return mSignalIsCalculated
        End Get
    End Property


    <Category("Signal")> _
    <Description("Number of samples calculated")> _
    Public ReadOnly Property NumCalculatedSamples() As Integer
        Get
            Return mBufSize
        End Get
    End Property

    Private Sub ToneCalculation()
        Dim Divisor As Integer
        Dim Ampt As Double
        Dim PwrFactor As Integer

        Dim PeriodSamples As Integer
        Dim Index As Integer

        Dim TimeSam As Double
        Dim Wc As Double

        'Calculates the faqctor
        Divisor = MCD(mSamplingFrequency, mFrequency)

        'Compresses the maximum
        PeriodSamples = CInt(mSamplingFrequency / Divisor)

        ReDim mInternalBuffer(0 To PeriodSamples - 1)
        mBufSize = PeriodSamples

        'Calculates the tone
        Wc = 2 * 3.141592659 * mFrequency
        ' This gives 1 at 0 dB, so the peak is 32767. At -20 it gives 0.1, a peak of 3276.
        Ampt = 10 ^ (mPower / 20)
        ' Int truncates toward zero, so at -100 dB the result is 32767×0.00001≈0.33, which becomes
        ' 0 and leaves a silent buffer.
        PwrFactor = CInt(Int(Int16.MaxValue * Ampt))

        For Index = 0 To PeriodSamples - 1
            TimeSam = Index * (1 / mSamplingFrequency)
            mInternalBuffer(Index) = CShort(PwrFactor * Math.Sin(Wc * TimeSam))
        Next Index

        mSignalIsCalculated = True
        RaiseEvent OnCalculatedTone()
    End Sub

    'Devueve el máximo común divisor
    Private Function MCD(ByVal F1 As Integer, ByVal F2 As Integer) As Integer
        ' This is Euclid's algorithm. For 8000 and 300 the remainders are 200, 100, then 0, so it
        ' returns 100. F2 must not be zero, and the Frequency setter keeps it at 100 or more.
        Dim Comp1 As Integer = F1
        Dim Comp2 As Integer = F2
        Dim Res As Integer

        Do
            Res = Comp1 Mod Comp2

            If (Res = 0) Then
                Exit Do
            End If

            Comp1 = Comp2
            Comp2 = Res
        Loop

        Return Comp2
    End Function


    Private Sub Power_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtrlPower.Scroll
        Power = CtrlPower.Value
    End Sub

    Private Sub Frequency_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtrlFrequency.Scroll
        ' Truncates the slider to a multiple of 100 Hz, so 1270 becomes 1200.
        CtrlFrequency.Value = CInt(Int(CtrlFrequency.Value / 100) * 100)
        Frequency = CtrlFrequency.Value
    End Sub

    ''' <summary>
    ''' Buffer must hold at least NumSamples elements. Samples are copied cyclically from the stored
    ''' period.
    ''' </summary>
    Public Sub OutputPacket(ByRef Buffer() As Short, ByVal NumSamples As Integer)
        Dim X As Integer
        ' Static keeps the read position between calls, so consecutive packets continue the
        ' waveform.
        Static Index As Integer

        If Not mSignalIsCalculated Then
            ToneCalculation()
        End If

        ' A recalculation can shorten the buffer, so a stale position past the end restarts at 0.
        If Index >= mBufSize Then
            Index = 0
        End If

        For X = 0 To NumSamples - 1
            Buffer(X) = mInternalBuffer(Index)

            Index += 1

            If Index >= mBufSize Then
                Index = 0
            End If
        Next X
    End Sub
End Class
