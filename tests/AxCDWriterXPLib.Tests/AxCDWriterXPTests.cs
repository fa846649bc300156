/*
 * Checks the AxCDWriterXP wrapper without a real control. Members called on a wrapper whose
 * control was never created throw InvalidActiveXStateException. The event multicaster hands
 * ReplaceImportedISOFile to added handlers and writes the handler's replaceFile back to its ref
 * argument. The event provider lets a handler be removed from a source that has no connection
 * points.
 */
using System;
using System.Reflection;
using System.Runtime.InteropServices;
using AxCDWriterXPLib;
using CDWriterXPLib;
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
        // The handler flips replaceFile, so the ref value starting at false comes back true only
        // if the multicaster copies it back. The seen string shows that destPath and fileName
        // reach the handler, not the "/tmp/new.mp3" argument.
        writer.ReplaceImportedISOFile += (sender, e) => { seen = e.destPath + "|" + e.fileName; e.replaceFile = !e.replaceFile; };
        bool replace = false;
        new AxCDWriterXPEventMulticaster(writer).ReplaceImportedISOFile("\\music", "/tmp/new.mp3", "a.mp3", ref replace);
        Assert.True(replace);
        Assert.Equal("\\music|a.mp3", seen);
    }

    [Fact]
    public void RemovingAHandlerBeforeAnyIsAddedChangesNothing()
    {
        // The provider type is not public, so it is built by reflection from the assembly that
        // holds CDWriterXPClass. Its source is NoConnectionPoints, where any FindConnectionPoint
        // call throws.
        var provider = (_DCDWriterXPEvents_Event) Activator.CreateInstance(typeof(CDWriterXPClass).Assembly.GetType("CDWriterXPLib._DCDWriterXPEvents_EventProvider"),
            BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new object[] { new NoConnectionPoints() }, null);
        // This passes only if removing the handler returns without looking up a connection point.
        provider.ReplaceImportedISOFile -= delegate { };
    }

    // A source with no connection points: the provider must not need one to remove nothing.
    class NoConnectionPoints : UCOMIConnectionPointContainer
    {
        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum) => throw new NotSupportedException();
        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP) => throw new NotSupportedException();
    }
}
