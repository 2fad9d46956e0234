Public Class ConverterTests

    <Fact>
    Public Sub Conv2ConvertsAnMp4AndEndsByItself()
        Dim folder As String = IO.Path.Combine(Environ("tmp"), "conv2test")
        IO.Directory.CreateDirectory(folder)
        Dim clip As String = IO.Path.Combine(folder, "clip.mp4")
        Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y -f lavfi -i testsrc=size=160x120:rate=10:duration=3 -f lavfi -i sine=duration=3 -c:v libx264 -c:a aac -shortest " & clip) With {.UseShellExecute = False}).WaitForExit()
        Dim conv2 As Process = Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Form2).Assembly.Location), "conv2.exe"), clip & "@@@@MP3")
        Assert.True(conv2.WaitForExit(60000))
        Assert.Equal("mp3", Probe(IO.Path.Combine(folder, "clip.MP3")))
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "clip.txt")))
        Assert.NotEmpty(IO.Directory.GetFiles(folder, "clip_*.dat"))
    End Sub

End Class
