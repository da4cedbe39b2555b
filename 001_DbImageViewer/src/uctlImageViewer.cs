/*
 * Displays one image file in a scrolling Windows Forms control. RefreshImage reads the file,
 * stacks its frames one under another when MultiPage is set, turns the result by Rotation and
 * keeps that bitmap; Rotate, the zoom methods and FitPage change the rotation or scale and call
 * UpdateScroll, which sets AutoScrollMinSize to the scaled bitmap size, and OnPaint stretches the
 * bitmap to exactly that size at the scroll offset. Setting FileName or Rotation alone changes
 * nothing on screen until RefreshImage runs.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Windows.Forms;

namespace DbImageViewer
{
	/// <summary>
	/// Shows one image file, scaled and rotated; scrolls when the drawn image is larger than the
	/// control.
	/// </summary>
	public class uctlImageViewer : UserControl
	{
		/// <summary>
		/// Degrees clockwise, so an archive's stored rotation casts straight in.
		/// </summary>
		public enum RotationEnums { Rotate0 = 0, Rotate90 = 90, Rotate180 = 180, Rotate270 = 270 }
		public enum BandingEnums { Auto }

		string m_filename       = "";
		RotationEnums m_rotation = RotationEnums.Rotate0;
		bool m_multipage        = false;
		bool m_fitpage          = false;
		/// <summary>
		/// Drawn pixels per bitmap pixel; kept as set while fit page is off, recomputed by every
		/// UpdateScroll while it is on.
		/// </summary>
		float m_scale           = 1;
		InterpolationMode m_interpolationmode = InterpolationMode.Default;
		BandingEnums m_bandingmode = BandingEnums.Auto;
		/// <summary>
		/// Owned by the control and already rotated; replaced in RefreshImage and disposed there or
		/// in Dispose.
		/// </summary>
		Bitmap m_image          = null;

		#region Properties
		public string FileName { get { return m_filename; } set { m_filename = value; } }
		public RotationEnums Rotation { get { return m_rotation; } set { m_rotation = value; } }
		public bool MultiPage { get { return m_multipage; } set { m_multipage = value; } }
		/// <summary>
		/// OnPaint reads the mode, so a change repaints at once.
		/// </summary>
		public InterpolationMode InterpolationMode { get { return m_interpolationmode; } set { m_interpolationmode = value; Invalidate(); } }
		public BandingEnums BandingMode { get { return m_bandingmode; } set { m_bandingmode = value; } }
		/// <summary>
		/// Turning fit page on recomputes the scale immediately.
		/// </summary>
		public bool FitPage { get { return m_fitpage; } set { m_fitpage = value; UpdateScroll(); } }
		#endregion

		public uctlImageViewer()
		{
			// Scrollbars appear whenever AutoScrollMinSize exceeds the client area.
			AutoScroll = true;
			DoubleBuffered = true;
			BackColor = Color.Gray;
		}

		/// <summary>
		/// Loads FileName and draws it at Rotation. A missing or unreadable file throws.
		/// </summary>
		public void RefreshImage()
		{
			Bitmap image;
			using (Image source = Image.FromFile(m_filename))
			{
				// Without MultiPage only the first frame is read.
				int frames = m_multipage ? source.GetFrameCount(FrameDimension.Page) : 1;
				int width = 0, height = 0;
				// First pass measures the stack: the widest frame and the summed heights, so two
				// 30x20 frames give 30x40.
				for (int i = 0; i < frames; i++)
				{
					source.SelectActiveFrame(FrameDimension.Page, i);
					width = Math.Max(width, source.Width);
					height += source.Height;
				}
				image = new Bitmap(width, height);
				using (Graphics g = Graphics.FromImage(image))
				{
					// Frames narrower than the widest leave white to their right.
					g.Clear(Color.White);
					int top = 0;
					// Frames stand one under the other.
					for (int i = 0; i < frames; i++)
					{
						source.SelectActiveFrame(FrameDimension.Page, i);
						// Passing the size draws each frame at its pixel size, whatever resolution
						// it records.
						g.DrawImage(source, 0, top, source.Width, source.Height);
						top += source.Height;
					}
				}
			}
			// The whole stack is turned as one.
			image.RotateFlip(RotateType((int)m_rotation));
			// The old bitmap is released only once the new one is built, so a file that fails to
			// load leaves the previous image in place.
			if (m_image != null) m_image.Dispose();
			m_image = image;
			UpdateScroll();
		}

		public void Rotate(bool clockwise)
		{
			// Counter-clockwise adds 270 so the sum stays non-negative: 0 becomes 270, 90 becomes
			// 0; the rotation is kept even with no image, for the next RefreshImage.
			m_rotation = (RotationEnums)(((int)m_rotation + (clockwise ? 90 : 270)) % 360);
			if (m_image == null) return;
			// Turns the held bitmap by this step alone instead of reloading.
			m_image.RotateFlip(RotateType(clockwise ? 90 : 270));
			UpdateScroll();
		}

		public void FitToWidth()
		{
			if (m_image == null) return;
			// Leaving fit page keeps a later resize from overriding this scale.
			m_fitpage = false;
			// A page taller than the control brings in the vertical scrollbar: fit the width beside it.
			int width = Width;
			// Example: 100x100 control, 200x400 image: 400 * 100 / 200 = 200 exceeds 100, so the
			// width loses the scrollbar's width.
			if ((float)m_image.Height * width / m_image.Width > Height) width -= SystemInformation.VerticalScrollBarWidth;
			m_scale = (float)width / m_image.Width;
			UpdateScroll();
		}

		public void ActualSize()
		{
			m_fitpage = false;
			m_scale = 1;
			UpdateScroll();
		}

		public void ZoomBy(float factor)
		{
			m_fitpage = false;
			m_scale *= factor;
			UpdateScroll();
		}

		private static RotateFlipType RotateType(int degrees)
		{
			switch (degrees)
			{
				case 90: return RotateFlipType.Rotate90FlipNone;
				case 180: return RotateFlipType.Rotate180FlipNone;
				case 270: return RotateFlipType.Rotate270FlipNone;
				default: return RotateFlipType.RotateNoneFlipNone;
			}
		}

		private void UpdateScroll()
		{
			if (m_image == null) return;
			if (m_fitpage)
				m_scale = Math.Min((float)ClientSize.Width / m_image.Width, (float)ClientSize.Height / m_image.Height);
			// Sizes are truncated to whole pixels.
			AutoScrollMinSize = new Size((int)(m_image.Width * m_scale), (int)(m_image.Height * m_scale));
			Invalidate();
		}

		protected override void OnResize(EventArgs e)
		{
			base.OnResize(e);
			// Only fit page refits on resize; other modes keep their scale.
			if (m_fitpage) UpdateScroll();
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			if (m_image == null) return;
			e.Graphics.InterpolationMode = m_interpolationmode;
			// AutoScrollPosition is negative when scrolled, so the image shifts up and left;
			// drawing at AutoScrollMinSize keeps the picture and the scroll range in step.
			e.Graphics.DrawImage(m_image, AutoScrollPosition.X, AutoScrollPosition.Y, AutoScrollMinSize.Width, AutoScrollMinSize.Height);
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && m_image != null) m_image.Dispose();
			base.Dispose(disposing);
		}
	}
}
