' The Windows Forms controls are not safe to create from several threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reaches a control's Friend children by name, as a host's form finds them.
''' </summary>
Module Sliders

    Function Child(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        Return CType(owner.Controls.Find(name, True)(0), T)
    End Function

    ' Sets the slider's Value, then raises its Scroll as a user's move does.
    Sub MoveSlider(ByVal owner As Control, ByVal name As String, ByVal value As Integer)
        Dim slider As TrackBar = Child(Of TrackBar)(owner, name)
        slider.Value = value
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(slider, New Object() {EventArgs.Empty})
    End Sub

    ' Takes one packet from a ToneGenerator or a ChirpGenerator.
    Function Packet(ByVal generator As Object, ByVal numSamples As Integer) As Short()
        Dim buffer(numSamples - 1) As Short
        generator.OutputPacket(buffer, numSamples)
        Return buffer
    End Function

End Module
