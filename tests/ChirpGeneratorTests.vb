''' <summary>
''' Tests ChirpGenerator through its properties, its named child sliders and labels, and the samples
''' that OutputPacket writes. The Child, MoveSlider and Packet helpers from the Sliders module do
''' the reaching in. Each test builds its own generator inside Using, so the control is disposed at
''' the end. Packets taken one after another show where the burst restarts and how fast it dies
''' away.
''' </summary>
Public Class ChirpGeneratorTests

    <Fact>
    Public Sub PropertiesSetFromCodeRecalculateTheBurstAndMoveTheSliders()
        ' Uses the invariant culture so the labels format with a dot, as in "4.0 kHz", whatever
        ' the machine's culture is.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Using chirp As New ChirpGenerator()
            chirp.SamplingFrequency = 16000
            chirp.Frequency = 4000
            chirp.Power = -30
            chirp.T_Decay = 50
            chirp.ChirpPeriod = 10

            Assert.Equal(10, chirp.ChirpPeriod)
            ' Sample 1 is a crest of the 4000 Hz wave at -30 dB (peak 1036), barely decayed yet.
            Assert.InRange(Packet(chirp, 2)(1), 1030S, 1036S)
            Assert.Equal(4000, Child(Of TrackBar)(chirp, "CtrlFrequency").Value)
            Assert.Equal("4.0 kHz", Child(Of Label)(chirp, "lblFrequency").Text)
            Assert.Equal(-30, Child(Of TrackBar)(chirp, "CtrlPower").Value)
            Assert.Equal("-30 dB", Child(Of Label)(chirp, "lblPower").Text)
            Assert.Equal(50, Child(Of TrackBar)(chirp, "CtrlDecay").Value)
            ' The decay label is zero-padded to three digits, so 50 shows as "050 ms".
            Assert.Equal("050 ms", Child(Of Label)(chirp, "LblDecay").Text)
            Assert.Equal("010 ms", Child(Of Label)(chirp, "LblPeriod").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SlidersChangeTheBurstAndFrequencySnapsTo100Hz()
        Using chirp As New ChirpGenerator()
            ' 1250 is not a multiple of 100, and both the property and the slider then read 1200.
            MoveSlider(chirp, "CtrlFrequency", 1250)
            Assert.Equal(1200, chirp.Frequency)
            Assert.Equal(1200, Child(Of TrackBar)(chirp, "CtrlFrequency").Value)

            MoveSlider(chirp, "CtrlPower", -30)
            Assert.Equal(-30, chirp.Power)
            MoveSlider(chirp, "CtrlDecay", 40)
            Assert.Equal(40, chirp.T_Decay)
            MoveSlider(chirp, "CtrlPeriod", 10)
            Assert.Equal(10, chirp.ChirpPeriod)

            ' 10 ms at 8000 Hz: the burst starts over after 80 samples.
            Dim burst As Short() = Packet(chirp, 82)
            ' The burst restarts after 80 samples, so sample 81 repeats sample 1.
            Assert.Equal(burst(1), burst(81))
            ' A 40 ms decay keeps the loudest of 82 samples close to the -30 dB peak of 1036.
            Assert.InRange(CInt(burst.Max()), 950, 1036)
        End Using
    End Sub

    <Fact>
    Public Sub OutputPacketStreamsOneBurstPerPeriodAcrossCalls()
        Using chirp As New ChirpGenerator()
            chirp.T_Decay = 100

            ' 20 ms at 8000 Hz is 160 samples; the second packet continues the first.
            Dim samples As Short() = Packet(chirp, 100).Concat(Packet(chirp, 100)).ToArray()
            ' Across 200 samples, samples 160 to 199 equal samples 0 to 39. Had the second packet
            ' restarted at 0, samples 160 to 199 would repeat burst samples 60 to 99 instead.
            Assert.Equal(samples.Skip(160), samples.Take(40))
            ' At the default 1000 Hz a crest falls every 8 samples, and 154 mod 8 = 2. Both
            ' samples are crests, so only the decay tells them apart.
            Assert.True(Math.Abs(CInt(samples(2))) > Math.Abs(CInt(samples(154))))
        End Using
    End Sub

    <Fact>
    Public Sub EnvelopeFallsToTenPercentAtDecayTime()
        Using chirp As New ChirpGenerator()
            ' The decay starts at the slider's 10 ms.
            chirp.Frequency = 2000

            ' At 2000 Hz every 4th sample is a crest; sample 81 lies 10 ms after sample 1.
            Dim samples As Short() = Packet(chirp, 82)
            ' Dividing two Shorts with / gives a Double, so the ratio is not truncated to 0.
            Assert.InRange(samples(81) / samples(1), 0.095, 0.105)
        End Using
    End Sub

    <Fact>
    Public Sub ValuesOutOfRangeAreSilentlyIgnored()
        Using chirp As New ChirpGenerator()
            chirp.SamplingFrequency = 7999
            chirp.SamplingFrequency = 96001
            ' Both rates are refused, and the default 8000 remains.
            Assert.Equal(8000, chirp.SamplingFrequency)

            chirp.Frequency = 99
            chirp.Frequency = 4001
            ' 99 and 4001 are refused at 8000 Hz, and the default of 1000 Hz stays.
            Assert.Equal(1000, chirp.Frequency)

            ' The two values lie just above 0 dB and just below -100 dB, and neither is taken.
            chirp.Power = 0.5
            chirp.Power = -100.5
            Assert.Equal(0, chirp.Power)

            ' Setting a valid 50 first shows that 1 and 101 are refused, rather than only that the
            ' default is kept.
            chirp.T_Decay = 50
            chirp.T_Decay = 1
            chirp.T_Decay = 101
            Assert.Equal(50, chirp.T_Decay)

            chirp.ChirpPeriod = 1
            chirp.ChirpPeriod = 1001
            ' Both periods are refused, and the default of 20 ms remains.
            Assert.Equal(20, chirp.ChirpPeriod)
        End Using
    End Sub

    <Fact>
    Public Sub FrequencySliderRangeFollowsTheSamplingRate()
        Using chirp As New ChirpGenerator()
            chirp.SamplingFrequency = 44100
            ' 10000 Hz is accepted here, although 4001 was refused at 8000 Hz.
            chirp.Frequency = 10000

            Assert.Equal(10000, chirp.Frequency)
            Assert.Equal(10000, Child(Of TrackBar)(chirp, "CtrlFrequency").Value)

            ' A new rate recalculates the burst: at 40000 Hz the 10000 Hz wave crosses zero at sample 2.
            chirp.SamplingFrequency = 40000
            ' At 10000 Hz and a 40000 Hz rate each sample moves a quarter cycle, so sample 2 lands
            ' on the half-cycle zero crossing.
            Assert.Equal(0S, Packet(chirp, 3)(2))
        End Using
    End Sub

End Class
