''' <summary>
''' Example host: one ToneGenerator and one ChirpGenerator on a form, and a button that pulls a
''' packet of 16 samples from each and writes them to standard output.
''' </summary>
Public Class DemoForm
    Inherits Form

    Private WithEvents Tone As New ToneGenerator()
    Private Chirp As New ChirpGenerator()
    Private WithEvents OutputButton As New Button()

    Public Sub New(ByVal args As String())
        ' The optional first argument is the sampling frequency of both controls.
        If args.Length > 0 Then
            Tone.SamplingFrequency = CInt(args(0))
            Chirp.SamplingFrequency = CInt(args(0))
        End If

        Text = "Generators"
        Chirp.Location = New Point(Tone.Width, 0)
        OutputButton.Location = New Point(3, Tone.Height + 3)
        OutputButton.AutoSize = True
        OutputButton.Text = "Output packet"
        Controls.AddRange(New Control() {Tone, Chirp, OutputButton})
        ClientSize = New Size(Tone.Width + Chirp.Width, Chirp.Height)
    End Sub

    Private Sub Tone_OnCalculatedTone() Handles Tone.OnCalculatedTone
        Console.WriteLine("Tone calculated: " & Tone.NumCalculatedSamples & " samples")
    End Sub

    Private Sub OutputButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OutputButton.Click
        Dim Buffer(15) As Short

        Tone.OutputPacket(Buffer, 16)
        Console.WriteLine("Tone: " & String.Join(" ", Buffer))
        Chirp.OutputPacket(Buffer, 16)
        Console.WriteLine("Chirp: " & String.Join(" ", Buffer))
    End Sub
End Class
