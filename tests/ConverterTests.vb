''' <summary>
''' Starts conv2.exe, found beside the assembly that holds Form2, as a process of its own with a
''' "&lt;path&gt;@@@@&lt;format&gt;" command line. It judges the process only by whether it exits
''' within a minute and by the files it leaves in a folder under the temp folder. One test feeds it
''' a real three-second clip made with ffmpeg; the other feeds it a damaged file and a text file
''' with a capital extension.
''' </summary>
Public Class ConverterTests

    <Fact>
    Public Sub Conv2ConvertsAnMp4AndEndsByItself()
        Dim folder As String = IO.Path.Combine(Environ("tmp"), "conv2test")
        IO.Directory.CreateDirectory(folder)
        Dim clip As String = IO.Path.Combine(folder, "clip.mp4")
        Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y -f lavfi -i testsrc=size=160x120:rate=10:duration=3 -f lavfi -i sine=duration=3 -c:v libx264 -c:a aac -shortest " & clip) With {.UseShellExecute = False}).WaitForExit()
        Dim conv2 As Process = Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Form2).Assembly.Location), "conv2.exe"), clip & "@@@@MP3")
        Assert.True(conv2.WaitForExit(60000))
        ' The output name takes the format's text as passed, so "MP3" yields clip.MP3 beside the
        ' input.
        Assert.Equal("mp3", Probe(IO.Path.Combine(folder, "clip.MP3")))
        ' clip.txt appears only once the encoder's log holds its closing summary, which marks a
        ' finished conversion.
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "clip.txt")))
        Assert.NotEmpty(IO.Directory.GetFiles(folder, "clip_*.dat"))
    End Sub

    <Fact>
    Public Sub Conv2KeepsItsInputAndEndsWhenTheEncoderFails()
        Dim folder As String = IO.Path.Combine(Environ("tmp"), "conv2fail")
        IO.Directory.CreateDirectory(folder)
        Dim conv2 As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Form2).Assembly.Location), "conv2.exe")
        ' A damaged file: the encoder stops without its summary, and no .txt says it is done.
        Dim broken As String = IO.Path.Combine(folder, "broken.mp4")
        IO.File.WriteAllBytes(broken, New Byte(4095) {})
        Assert.True(Process.Start(conv2, broken & "@@@@MP3").WaitForExit(60000))
        Assert.False(IO.File.Exists(IO.Path.Combine(folder, "broken.txt")))
        ' An extension in capitals: the output and the log go beside the input, not over it.
        Dim upper As String = IO.Path.Combine(folder, "clip.MP4")
        IO.File.WriteAllText(upper, "the source")
        Assert.True(Process.Start(conv2, upper & "@@@@MP3").WaitForExit(60000))
        Assert.Equal("the source", IO.File.ReadAllText(upper))
    End Sub

End Class
