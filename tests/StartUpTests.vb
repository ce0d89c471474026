Imports FFCoder

Public Class StartUpTests
    <Fact>
    Public Sub StartUpFindsTheToolsThatArePresent()
        ' Start has to run first: the asserts below read encoders, the main form's menu item and
        ' the codec list, all of which it sets up.
        Program.Start()
        Assert.True(modMain.FFmpegEncoder.IsAvailable)
        Assert.True(modMain.MEnc.IsAvailable)
        Assert.True(modMain.X264Enc.IsAvailable)
        Assert.True(modMain.LameEnc.IsAvailable)
        Assert.True(Program.Main.miEncoderFFmpeg.Enabled)
        Assert.True(Program.Main.cmbVideoCodec.Items.Count > 0)
    End Sub
End Class
