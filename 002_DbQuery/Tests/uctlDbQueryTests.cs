/*
 * Drives uctlDbQuery against a temporary archive folder named by DBARCHIVE_ROOT: the constructor
 * writes document 11 as four 40x20 PNG sides, one named with _r90, and document 12 as one text
 * file. The facts click the control's private toolbar buttons through reflection and check which
 * side the embedded viewer shows, its size and rotation, the text box, disposal of replaced
 * viewers and the cache.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using DbImageViewer;
using DbQuery;
using Xunit;

// Drives uctlDbQuery as its example host does, on an archive folder that the test writes.
public class uctlDbQueryTests
{
    /// <summary>
    /// xUnit creates a new instance per fact, so each fact gets a fresh control and its own archive
    /// folder.
    /// </summary>
    readonly uctlDbQuery m_control = new uctlDbQuery { Size = new Size(400, 300) };

    public uctlDbQueryTests()
    {
        string root = Path.Combine(Path.GetTempPath(), "DbQueryTests-" + Guid.NewGuid());
        // The variable is process-wide; each instance points it at its new folder.
        Environment.SetEnvironmentVariable("DBARCHIVE_ROOT", root);
        string[] sides = { "a.png", "b.png", "c_r90.png", "d.png" };
        Directory.CreateDirectory(Path.Combine(root, "blobs", "11"));
        foreach (string side in sides)
            using (Bitmap b = new Bitmap(40, 20)) b.Save(Path.Combine(root, "blobs", "11", side), ImageFormat.Png);
        Directory.CreateDirectory(Path.Combine(root, "blobs", "12"));
        File.WriteAllText(Path.Combine(root, "blobs", "12", "letter.txt"), "Dear customer");
    }

    T Field<T>(string name)
    {
        return (T)typeof(uctlDbQuery).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(m_control);
    }

    /// <summary>
    /// Read anew each time, because the control replaces or clears its viewer with each document.
    /// </summary>
    uctlImageViewer Viewer { get { return Field<uctlImageViewer>("dbBlobDisplay1"); } }

    void Click(string button) { Field<ToolStripButton>(button).PerformClick(); }

    /// <summary>
    /// First and previous are enabled only away from the first side; next and last only away from
    /// the last.
    /// </summary>
    void AssertShown(string side, bool first, bool last)
    {
        Assert.Equal(side, Path.GetFileName(Viewer.FileName));
        Assert.Equal(!first, Field<ToolStripButton>("tbbtnFirst").Enabled);
        Assert.Equal(!first, Field<ToolStripButton>("tbbtnPrevious").Enabled);
        Assert.Equal(!last, Field<ToolStripButton>("tbbtnNext").Enabled);
        Assert.Equal(!last, Field<ToolStripButton>("tbbtnLast").Enabled);
    }

    [Fact]
    public void ViewBlobDocumentShowsTheFirstSide()
    {
        Assert.True(m_control.ViewBlobDocument("localhost", 7000, "user", "secret", 11));
        AssertShown("a.png", true, false);
    }

    [Fact]
    public void PageButtonsWalkTheSides()
    {
        m_control.ViewBlobDocument("localhost", 7000, "user", "secret", 11);
        Click("tbbtnNext");
        AssertShown("b.png", false, false);
        Click("tbbtnLast");
        AssertShown("d.png", false, true);
        // Next on the last side stays there.
        Click("tbbtnNext");
        AssertShown("d.png", false, true);
        Click("tbbtnPrevious");
        AssertShown("c_r90.png", false, false);
        // The _r90 suffix of the side's file name comes through as the viewer's rotation.
        Assert.Equal(uctlImageViewer.RotationEnums.Rotate90, Viewer.Rotation);
        Click("tbbtnFirst");
        AssertShown("a.png", true, false);
    }

    [Fact]
    public void ImageToolbarZoomsFitsAndRotates()
    {
        m_control.ViewBlobDocument("localhost", 7000, "user", "secret", 11);
        Click("tbbtnZoom100");
        Assert.Equal(new Size(40, 20), Viewer.AutoScrollMinSize);
        Click("tbbtnZoomIn");
        // Zooming truncates to whole pixels: 40x20 becomes 49x24, and two zoom-outs give 31x15.
        Assert.Equal(new Size(49, 24), Viewer.AutoScrollMinSize);
        Click("tbbtnZoomOut");
        Click("tbbtnZoomOut");
        Assert.Equal(new Size(31, 15), Viewer.AutoScrollMinSize);
        Click("tbbtnRotateRight");
        // A right turn swaps the zoomed size to 15x31.
        Assert.Equal(new Size(15, 31), Viewer.AutoScrollMinSize);
        Click("tbbtnRotateLeft");
        Click("tbbtnFitWidth");
        Assert.Equal(Viewer.ClientSize.Width, Viewer.AutoScrollMinSize.Width);
        Click("tbbtnFitPage");
        Assert.True(Viewer.FitPage);
    }

    [Fact]
    public void TextDocumentLoadsIntoTheTextBox()
    {
        m_control.ViewBlobDocument("localhost", 7000, 5, 11);
        uctlImageViewer viewer = Viewer;
        // The bitmap is taken before a text document replaces the viewer, to check its disposal
        // afterwards.
        Bitmap image = (Bitmap)typeof(uctlImageViewer).GetField("m_image", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(viewer);
        Assert.True(m_control.ViewBlobDocument("localhost", 7000, 5, 12));
        RichTextBox text = Field<RichTextBox>("rtxtBlobDisplay");
        Assert.Equal("Dear customer", text.Text);
        // A text document leaves no image viewer in place.
        Assert.Null(Viewer);
        // The viewer a new document replaces is disposed with what it holds.
        Assert.True(viewer.IsDisposed);
        // A disposed GDI+ bitmap throws ArgumentException when its size is read, which shows the
        // viewer's image was released.
        Assert.Throws<ArgumentException>(() => image.Width);
        m_control.ViewBlobDocument("localhost", 7000, 5, 11);
        Assert.True(text.IsDisposed);
        // The text box's font is released with the text box, so reading it throws as well.
        Assert.Throws<ArgumentException>(() => text.Font.GetHeight());
    }

    [Fact]
    public void ClearCacheRemovesAnotherDocumentsCache()
    {
        // The setting reaches the viewer as MultiPage.
        m_control.MultiPageImage = true;
        m_control.ViewBlobDocument("localhost", 7000, 5, 11);
        Assert.True(Viewer.MultiPage);
        string cached = Viewer.FileName;
        m_control.ViewBlobDocument("localhost", 7000, 5, 12);
        // The earlier document's cached file survives loading document 12, until ClearCache
        // removes it.
        Assert.True(File.Exists(cached));
        m_control.ClearCache();
        Assert.False(File.Exists(cached));
    }
}
