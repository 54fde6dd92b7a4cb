/*
 * Three xUnit facts create the wrapper classes with new alone and never place them on a form. The
 * first fact expects each wrapper's own InvalidActiveXStateException from a method or property
 * call. The other two wrap a wrapper in its event multicaster, call the multicaster's event
 * methods by hand, and read back what the wrapper's handlers stored in local variables.
 */
using System;
using Xunit;

namespace Parts.Tests
{
    // The ActiveX wrappers of parts 001, 002, 003, 011 and 013: a call before the control exists is refused,
    // and an event the control raises through the multicaster reaches the wrapper's subscribers.
    public class WrapperTests
    {
        [Fact]
        public void EachWrapperRefusesACallBeforeItsControlExists()
        {
            // The message is checked only for the editor, and must name the member Play. The other
            // four wrappers are checked for the exception type alone.
            var editor = Assert.Throws<AxMibeLix.AxHost.InvalidActiveXStateException>(() => new AxMibeLix.AxAudioEditor2().Play());
            Assert.Contains("Play", editor.Message);
            Assert.Throws<AxSelnoBex.AxHost.InvalidActiveXStateException>(() => new AxSelnoBex.AxVideoPlayer().OpenFile("a.avi"));
            Assert.Throws<AxIxviNex.AxHost.InvalidActiveXStateException>(() => new AxIxviNex.AxSolbezo().StartRecording());
            Assert.Throws<AxJalviZa.AxHost.InvalidActiveXStateException>(() => new AxJalviZa.AxVideoDxCapture().GetDeviceStatus());
            // This case uses a property read rather than a method, so reading a property must be
            // refused as well.
            Assert.Throws<AxEvsaTor.AxHost.InvalidActiveXStateException>(() => { var w = new AxEvsaTor.AxVideoView().videoWidth; });
        }

        [Fact]
        public void AudioEditorEventsReachTheWrappersSubscribers()
        {
            var editor = new AxMibeLix.AxAudioEditor2();
            // These start values cannot match the values the test sends (42, 17 and one call), so
            // each assertion shows that its handler ran.
            int percent = -1; short x = -1; int plays = 0;
            editor.BlockOperation += (s, e) => percent = e.percent;
            editor.MouseDownEvent += (s, e) => x = e.x;
            editor.ChangePlayPosition += (s, e) => plays++;
            var sink = new AxMibeLix.AxAudioEditor2EventMulticaster(editor);
            sink.BlockOperation(42);
            // Of the four MouseDown arguments, only the third is checked. The value 17 must come
            // back as the event's x.
            sink.MouseDown(1, 0, 17, 3);
            sink.ChangePlayPosition();
            Assert.Equal(42, percent);
            Assert.Equal(17, x);
            Assert.Equal(1, plays);
        }

        [Fact]
        public void VideoEventsReachTheWrappersSubscribers()
        {
            var player = new AxSelnoBex.AxVideoPlayer();
            // dropped starts as null, so the later equality shows that the file name passed
            // through the wrapper's OnDropFiles event.
            int timer = -1; string dropped = null;
            player.OnTimer += (s, e) => timer = e.nCurrentPercent;
            player.OnDropFiles += (s, e) => dropped = e.fileName;
            var playerSink = new AxSelnoBex.AxVideoPlayerEventMulticaster(player);
            playerSink.OnTimer(30);
            playerSink.OnDropFiles("clip.avi");
            Assert.Equal(30, timer);
            Assert.Equal("clip.avi", dropped);

            var capture = new AxJalviZa.AxVideoDxCapture();
            string status = null;
            capture.DeviceStatusEvent += (s, e) => status = e.statusCode + " " + e.statusDescription;
            // The handler joins the status code and description with one space, so firing with 1
            // and "capturing" must give "1 capturing".
            new AxJalviZa.AxVideoDxCaptureEventMulticaster(capture).DeviceStatusEvent(1, "capturing");
            Assert.Equal("1 capturing", status);
        }
    }
}
