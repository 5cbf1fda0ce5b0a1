''' <summary>
''' Tests ToneGenerator: that properties and sliders stay in step, the length of the precomputed
''' repeating stretch, and the exact sample values that OutputPacket hands out. It also checks that
''' the signal is calculated only on the first packet or on an accepted property change.
''' OnCalculatedTone is counted to show when a recalculation happens. Values out of range are
''' checked to change nothing.
''' </summary>
Public Class ToneGeneratorTests

    <Fact>
    Public Sub PropertiesSetFromCodeRecalculateTheToneAndMoveTheSliders()
        ' Uses the invariant culture so "4.0 kHz" is formatted with a dot.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Using tone As New ToneGenerator()
            tone.SamplingFrequency = 16000
            tone.Frequency = 4000
            tone.Power = -30

            ' One repeating stretch is 16000 / gcd(16000, 4000) = 4 samples.
            Assert.Equal(4, tone.NumCalculatedSamples)
            ' -30 dB is an amplitude of 10 ^ (-30 / 20), a peak of about 1036.
            Assert.Equal(New Short() {0, 1036, 0, -1036}, Packet(tone, 4))
            Assert.Equal(4000, Child(Of TrackBar)(tone, "CtrlFrequency").Value)
            Assert.Equal("4.0 kHz", Child(Of Label)(tone, "lblFrequency").Text)
            Assert.Equal(-30, Child(Of TrackBar)(tone, "CtrlPower").Value)
            Assert.Equal("-30 dB", Child(Of Label)(tone, "lblPower").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SlidersChangeTheToneAndFrequencySnapsTo100Hz()
        Using tone As New ToneGenerator()
            MoveSlider(tone, "CtrlFrequency", 1250)
            Assert.Equal(1200, tone.Frequency)
            Assert.Equal(1200, Child(Of TrackBar)(tone, "CtrlFrequency").Value)
            ' 8000 / gcd(8000, 1200) = 20 samples, spanning 3 cycles.
            Assert.Equal(20, tone.NumCalculatedSamples)

            MoveSlider(tone, "CtrlPower", -30)
            Assert.Equal(-30, tone.Power)
            ' Sample 15 is at 15 × 3 / 20 = 2.25 cycles, a crest, so the stretch reaches the full
            ' -30 dB peak.
            Assert.Equal(1036, Packet(tone, 20).Max())
        End Using
    End Sub

    <Fact>
    Public Sub OutputPacketCalculatesOnFirstCallAndContinuesAcrossCalls()
        Using tone As New ToneGenerator()
            ' A new generator holds no samples until it is first asked for them.
            Assert.False(tone.SignalIsCalculated)

            Dim first As Short() = Packet(tone, 5)
            ' The 45° samples are 32767 × sin 45° ≈ 23169.8, rounded to 23170. The second packet
            ' of 5 carries on from sample 5 instead of restarting at 0.
            Assert.True(tone.SignalIsCalculated)
            ' 1000 Hz at 8000 Hz and 0 dB: 8 samples of full scale, then the wave starts over.
            Assert.Equal(New Short() {0, 23170, 32767, 23170, 0, -23170, -32767, -23170, 0, 23170},
                         first.Concat(Packet(tone, 5)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub OnCalculatedToneIsRaisedOnEachRecalculation()
        Using tone As New ToneGenerator()
            Dim raised As Integer = 0
            AddHandler tone.OnCalculatedTone, Sub() raised += 1

            ' Unlike a first packet, an accepted property change recalculates at once and raises
            ' the event.
            tone.Frequency = 300
            Assert.Equal(1, raised)
            Assert.True(tone.SignalIsCalculated)
            ' One repeating stretch: 8000 / gcd(8000, 300) = 80 samples, spanning 3 cycles.
            Assert.Equal(80, tone.NumCalculatedSamples)

            ' A change of power also recalculates.
            tone.Power = -10
            Assert.Equal(2, raised)
        End Using
    End Sub

    <Fact>
    Public Sub ValuesOutOfRangeAreSilentlyIgnored()
        Using tone As New ToneGenerator()
            Dim raised As Integer = 0
            AddHandler tone.OnCalculatedTone, Sub() raised += 1

            tone.SamplingFrequency = 7999
            tone.SamplingFrequency = 96001
            Assert.Equal(8000, tone.SamplingFrequency)

            tone.Frequency = 99
            tone.Frequency = 4001
            Assert.Equal(1000, tone.Frequency)

            tone.Power = 0.5
            tone.Power = -100.5
            Assert.Equal(0, tone.Power)

            ' A refused value neither recalculates nor raises the event, so the signal stays
            ' uncalculated.
            Assert.Equal(0, raised)
            Assert.False(tone.SignalIsCalculated)
        End Using
    End Sub

    <Fact>
    Public Sub FrequencySliderRangeFollowsTheSamplingRate()
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Using tone As New ToneGenerator()
            tone.SamplingFrequency = 44100
            tone.Frequency = 10000

            Assert.Equal(10000, Child(Of TrackBar)(tone, "CtrlFrequency").Value)
            Assert.Equal("10.0 kHz", Child(Of Label)(tone, "lblFrequency").Text)
            ' 44100 / gcd(44100, 10000) = 441 samples.
            Assert.Equal(441, tone.NumCalculatedSamples)

            ' The next packet is calculated for the new rate: 40000 / gcd(40000, 10000) = 4 samples.
            tone.SamplingFrequency = 40000
            ' A quarter cycle per sample puts the crest at sample 1 and the zero crossing at
            ' sample 2, at the default full scale.
            Assert.Equal(New Short() {0, 32767, 0, -32767}, Packet(tone, 4))
        End Using
    End Sub

End Class
