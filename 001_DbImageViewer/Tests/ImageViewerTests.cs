/*
 * Exercises uctlImageViewer on image files written to the temp folder: MakeImage saves a blank PNG
 * of the given size, Show loads one at scale 1, and the facts read AutoScrollMinSize, the scaled
 * and rotated size the control scrolls over, after rotating, zooming, fitting and loading several
 * frames.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;
using DbImageViewer;
using Xunit;

public class ImageViewerTests
{
    static string MakeImage(int width, int height)
    {
        string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".png");
        using (Bitmap b = new Bitmap(width, height)) b.Save(file, ImageFormat.Png);
        return file;
    }

    static uctlImageViewer Show(string file)
    {
        uctlImageViewer viewer = new uctlImageViewer { Size = new Size(100, 100), FileName = file };
        // ActualSize runs before any image is loaded, so it only sets the scale to 1; RefreshImage
        // then loads the file and sets the scrolled size from it.
        viewer.ActualSize();
        viewer.RefreshImage();
        return viewer;
    }

    [Fact]
    public void RotationSwapsTheDrawnWidthAndHeight()
    {
        uctlImageViewer viewer = Show(MakeImage(40, 20));
        Assert.Equal(new Size(40, 20), viewer.AutoScrollMinSize);
        // A quarter turn swaps 40x20 into 20x40.
        viewer.Rotate(true);
        Assert.Equal(new Size(20, 40), viewer.AutoScrollMinSize);
        Assert.Equal(uctlImageViewer.RotationEnums.Rotate90, viewer.Rotation);
        // Two counter-clockwise turns from 90 go to 0 and then 270.
        viewer.Rotate(false);
        viewer.Rotate(false);
        Assert.Equal(uctlImageViewer.RotationEnums.Rotate270, viewer.Rotation);

        // Setting Rotation does not turn the loaded bitmap; RefreshImage reloads the file and
        // applies 180, which keeps 40x20.
        viewer.Rotation = (uctlImageViewer.RotationEnums)180;
        viewer.RefreshImage();
        Assert.Equal(new Size(40, 20), viewer.AutoScrollMinSize);
    }

    [Fact]
    public void ZoomFitAndActualSizeScaleTheScrolledSize()
    {
        uctlImageViewer viewer = Show(MakeImage(200, 400));
        Assert.Equal(new Size(200, 400), viewer.AutoScrollMinSize);
        viewer.ZoomBy(0.5f);
        Assert.Equal(new Size(100, 200), viewer.AutoScrollMinSize);
        using (Form form = new Form())
        {
            // A page taller than the control: its width fits beside the vertical scrollbar.
            form.Controls.Add(viewer);
            form.Show();
            // The control is 100x100 and the image 200x400, so the fitted height exceeds the
            // control and the width is narrowed by the scrollbar's width.
            viewer.FitToWidth();
            Application.DoEvents();
            Assert.True(viewer.VerticalScroll.Visible);
            Assert.False(viewer.HorizontalScroll.Visible);
            // Fit page takes the smaller of the two client ratios, so both sides fit.
            viewer.FitPage = true;
            Assert.True(viewer.AutoScrollMinSize.Width <= viewer.ClientSize.Width && viewer.AutoScrollMinSize.Height <= viewer.ClientSize.Height);
            viewer.ActualSize();
            Assert.Equal(new Size(200, 400), viewer.AutoScrollMinSize);
        }
    }

    [Fact]
    public void MultiPageDrawsEveryFrameOneUnderTheOther()
    {
        // Two grey 30x20 frames in an uncompressed TIFF: header, then per frame its IFD and pixels.
        string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".tif");
        using (BinaryWriter w = new BinaryWriter(File.Create(file)))
        {
            w.Write(new byte[] { 0x49, 0x49, 42, 0 });
            w.Write(8);
            for (int frame = 0; frame < 2; frame++)
            {
                // Pixel data starts right after this frame's IFD: 2 bytes of entry count, nine
                // 12-byte entries and a 4-byte next-IFD offset; the first frame's IFD sits at 8,
                // so its pixels start at 122 and the second IFD at 722.
                int pixels = (int)w.BaseStream.Position + 2 + 9 * 12 + 4;
                // 600 bytes per frame is 30x20 pixels at 8 bits; compression 1 means none.
                int[,] tags = { { 256, 30 }, { 257, 20 }, { 258, 8 }, { 259, 1 }, { 262, 1 }, { 273, pixels }, { 277, 1 }, { 278, 20 }, { 279, 600 } };
                w.Write((short)9);
                for (int t = 0; t < 9; t++) { w.Write((short)tags[t, 0]); w.Write((short)4); w.Write(1); w.Write(tags[t, 1]); }
                // The first frame links to the IFD written right after its pixels; 0 ends the
                // chain.
                w.Write(frame == 0 ? pixels + 600 : 0);
                w.Write(new byte[600]);
            }
        }
        // Without MultiPage only the first frame is drawn.
        Assert.Equal(new Size(30, 20), Show(file).AutoScrollMinSize);
        uctlImageViewer viewer = new uctlImageViewer { MultiPage = true, FileName = file };
        viewer.ActualSize();
        viewer.RefreshImage();
        // Frames are stacked: the widest width, 30, and the summed height, 20 + 20.
        Assert.Equal(new Size(30, 40), viewer.AutoScrollMinSize);
    }

    [Fact]
    public void AMissingFileThrows()
    {
        uctlImageViewer viewer = new uctlImageViewer { FileName = Path.Combine(Path.GetTempPath(), "missing-" + Guid.NewGuid() + ".png") };
        // Image.FromFile throws for a file that does not exist.
        Assert.ThrowsAny<Exception>(() => viewer.RefreshImage());
    }
}
