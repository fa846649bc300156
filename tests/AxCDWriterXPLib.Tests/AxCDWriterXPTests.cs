using AxCDWriterXPLib;
using Xunit;

public class AxCDWriterXPTests
{
    [Fact]
    public void MembersThrowUntilTheControlIsAttached()
    {
        var writer = new AxCDWriterXP();
        var ex = Assert.Throws<AxCDWriterXP.InvalidActiveXStateException>(() => writer.InsertAudioTrack("a.mp3", 1));
        Assert.Contains("InsertAudioTrack", ex.Message);
        Assert.Throws<AxCDWriterXP.InvalidActiveXStateException>(() => writer.TestWrite = true);
    }

    [Fact]
    public void MulticasterCopiesTheHandlersReplaceFileBack()
    {
        var writer = new AxCDWriterXP();
        string seen = null;
        writer.ReplaceImportedISOFile += (sender, e) => { seen = e.destPath + "|" + e.fileName; e.replaceFile = !e.replaceFile; };
        bool replace = false;
        new AxCDWriterXPEventMulticaster(writer).ReplaceImportedISOFile("\\music", "/tmp/new.mp3", "a.mp3", ref replace);
        Assert.True(replace);
        Assert.Equal("\\music|a.mp3", seen);
    }
}
