/*
 * Shows one stored document, fetched by blob number, in one of three display controls: a web
 * browser, a plain-text rich text box, or an image viewer with a zoom, rotate and page toolbar.
 * ViewBlobDocument removes any previous display, fetches a container through objDbQuery, reads its
 * viewer number, then loads page 1 with GotoPage and updates the toolbar. GotoPage asks the
 * container for a page, picks that page's front or back file and rotation, and LoadPage creates
 * the matching display control on first use. m_pagepos, objBlobContainer and m_viewer are shared
 * by all page methods, and page navigation does nothing unless the image viewer exists.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DbQuery
{
    public partial class uctlDbQuery : UserControl
    {
        // Control for Displaying a single Blob Document in WebBrowser or Image Viewer

        // Member Data
        private WebBrowser wbBlobDisplay1 = null;
        private RichTextBox rtxtBlobDisplay = null;
        private DbImageViewer.uctlImageViewer dbBlobDisplay1 = null;
        /// <summary>
        /// One query object serves every fetch for the control's lifetime, and ClearCache purges
        /// its cache.
        /// </summary>
        private DbArchiveLib.DbQuery objDbQuery = new DbArchiveLib.DbQuery();
        /// <summary>
        /// Set by each ViewBlobDocument call and null after a failed fetch; the page methods read
        /// side counts and pages from it.
        /// </summary>
        private DbArchiveLib.BlobContainer objBlobContainer = null;
        /// <summary>
        /// File name and rotation of the side last chosen by GotoPage, reset to null and 0 before
        /// each choice.
        /// </summary>
        private string m_display1filename = null;
        private int m_display1rotation = 0;
        private int m_blob = 0;
        /// <summary>
        /// Compared with the DbArchiveClient.ViewerClass values in LoadPage; a negative value from
        /// the container means no viewer could be chosen.
        /// </summary>
        private int m_viewer = 0;
        /// <summary>
        /// One-based position of the current page, kept within 1 to SidesCount by NextPage,
        /// PreviousPage and SetToolbarStatus.
        /// </summary>
        private int m_pagepos = 0;
        private bool m_multipageimage = false;

        /// <summary>
        /// Copied into the image viewer only when LoadDbView creates it, so a change takes effect
        /// on the next viewer created.
        /// </summary>
        public bool MultiPageImage { set { m_multipageimage = value; } get { return m_multipageimage; } }
        InterpolationMode m_interpolationmode = InterpolationMode.Default;

        // The Public method functions

        public uctlDbQuery()
        {
            InitializeComponent();
            // The toolbar stays hidden until an image page loads, because only the image viewer
            // uses its buttons.
            tbDisplay.Visible = false;
        }

        private void uctlDbQuery_Load(object sender, EventArgs e)
        {
        }

        public void ClearCache()
        {
            objDbQuery.PurgeUnusedCache();
        }
        /// <summary>
        /// Returns false with a warning when the fetch fails or no viewer is known, and returns
        /// true otherwise, since GotoPage's result is not checked.
        /// </summary>
        public bool ViewBlobDocument(string server, Int32 port, string username, string password, int blob)
        {
            // Old display controls are removed and disposed first, and the toolbar is hidden, so a
            // text or web document never shows controls left from an earlier image.
            UnloadPage(); tbDisplay.Visible = false;
            // Get the blob Document Container
            objBlobContainer = objDbQuery.GetBLOBContainer(server, port, username, password, blob);
            if (objBlobContainer == null)
            {
                MessageBox.Show(objDbQuery.LastErrorMessage, "View Document", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            // Get the Viewer Control
            m_viewer = objBlobContainer.Viewer();
            if (m_viewer < 0)
            {
                MessageBox.Show("Unable to determine viewer", "View Document", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            // Get the page
            m_blob = blob;
            m_pagepos = 1;
            GotoPage(m_pagepos);
            // Set Toolbar Status
            SetToolbarStatus();
            
            return true;

        }
        /// <summary>
        /// Follows the same steps as the credentials overload, but fetches the container with a
        /// session id.
        /// </summary>
        public bool ViewBlobDocument(string server, Int32 port, int sid, int blob)
        {
            UnloadPage(); tbDisplay.Visible = false;
            // Get the blob Document Container
            
            objBlobContainer = objDbQuery.GetBLOBContainer(server, port, sid, blob);
            if (objBlobContainer == null)
            {
                MessageBox.Show(objDbQuery.LastErrorMessage, "View Document", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            // Get the display control from the container
            m_viewer = objBlobContainer.Viewer();
            if (m_viewer < 0)
            {
                MessageBox.Show("Unable to determine viewer", "View Document", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            // Get the page
            m_blob = blob;
            m_pagepos = 1;
            GotoPage(m_pagepos);
            // Set Toolbar Status
            SetToolbarStatus();

            return true;
        }
        private void FirstPage()
        {
            // For web and text documents the image viewer is null, so page moves return without
            // doing anything.
            if (dbBlobDisplay1 == null) return;
            if (objBlobContainer == null) return;
            m_pagepos = 1;
            GotoPage(m_pagepos);
            SetToolbarStatus();
        }
        private void LastPage()
        {
            int nsides = 0;
            if (dbBlobDisplay1 == null) return;
            if (objBlobContainer == null) return;
            nsides = objBlobContainer.SidesCount;
            m_pagepos = nsides;
            GotoPage(m_pagepos);
            SetToolbarStatus();
        }
        private void NextPage()
        {
            int nsides = 0;
            if (dbBlobDisplay1 == null) return;
            if (objBlobContainer == null) return;
            nsides = objBlobContainer.SidesCount;
            // Stops at the last side: with 3 sides and m_pagepos at 3, the method returns without
            // reloading.
            if (m_pagepos >= nsides) return;
            m_pagepos++;
            GotoPage(m_pagepos);
            SetToolbarStatus();
        }
        private void PreviousPage()
        {
            if (dbBlobDisplay1 == null) return;
            if (objBlobContainer == null) return;
            // Stops at page 1, so the position never drops below 1 here.
            if (m_pagepos <= 1) return;
            m_pagepos--;
            GotoPage(m_pagepos);
            SetToolbarStatus();
        }
        /// <summary>
        /// The container turns the page number, document type and file extension into a Page, and
        /// sets bFront by ref to say which side's file and rotation to show.
        /// </summary>
        private bool GotoPage(int npos)
        {
            DbArchiveLib.Page objPage = null;
            Boolean bFront = false;
            // Get Page from BlobContainer
            objPage = objBlobContainer.GetBlobPage(objBlobContainer.Type, objBlobContainer.FileExtension, npos, ref bFront);
            if (objPage == null)
            {
                // On failure the container's error is shown and the current display is left as it
                // was.
                MessageBox.Show(objBlobContainer.LastErrorMessage);
                return false;
            }
            m_display1filename = null;
            m_display1rotation = 0;
            if (!bFront)
            {
                m_display1filename = objPage.BackFileName;
                m_display1rotation = objPage.BackRotation;
            }
            else
            {
                m_display1filename = objPage.FrontFileName;
                m_display1rotation = objPage.FrontRotation;
            }
            if (!LoadPage(m_display1filename, m_display1rotation, m_viewer)) return false;
            return true;
        }

        private void LoadRichTextViewer()
        {
            rtxtBlobDisplay = new RichTextBox();
            // A monospaced font with no wrapping keeps the columns of plain-text lines in place.
            rtxtBlobDisplay.Font = new Font("Courier New", 10, FontStyle.Regular);
            rtxtBlobDisplay.WordWrap = false;
            rtxtBlobDisplay.HideSelection = false;
            rtxtBlobDisplay.BorderStyle = BorderStyle.None;
            rtxtBlobDisplay.Dock = DockStyle.Fill;
            this.Controls.Add(rtxtBlobDisplay);
        }
        private void LoadWebBrowser()
        {
            int height = 0;
            wbBlobDisplay1 = new WebBrowser();
            this.Controls.Add(wbBlobDisplay1);
            wbBlobDisplay1.Left = this.ClientRectangle.Left;
            wbBlobDisplay1.Width = this.ClientRectangle.Width;
            // The browser sits below the toolbar only when the toolbar is visible; with a 264-high
            // client and a 31-high toolbar, top is 31 and height is 233.
            if (tbDisplay.Visible) wbBlobDisplay1.Top = this.ClientRectangle.Top + tbDisplay.Height;
            else wbBlobDisplay1.Top = this.ClientRectangle.Top ;
            height = this.ClientRectangle.Height - wbBlobDisplay1.Top;
            // If the client area is too small to give a positive height, the browser keeps its
            // default height.
            if (height >0) wbBlobDisplay1.Height = height;
            // Anchoring all four sides makes the browser resize with the control after this first
            // layout.
            wbBlobDisplay1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
        }
        private void LoadDbView()
        {
            int height = 0;
            dbBlobDisplay1 = new DbImageViewer.uctlImageViewer();
            dbBlobDisplay1.MultiPage = m_multipageimage;
            this.Controls.Add(dbBlobDisplay1);
            dbBlobDisplay1.Left = this.ClientRectangle.Left;
            dbBlobDisplay1.Width = this.ClientRectangle.Width;
            // Space is always left for the toolbar here, because LoadPage shows the toolbar right
            // after an image page loads.
            dbBlobDisplay1.Top = this.ClientRectangle.Top + tbDisplay.Height;
            height = this.ClientRectangle.Height - dbBlobDisplay1.Top;
            if (height > 0) dbBlobDisplay1.Height = height;
            dbBlobDisplay1.InterpolationMode = m_interpolationmode;
            dbBlobDisplay1.BandingMode = DbImageViewer.uctlImageViewer.BandingEnums.Auto;
            dbBlobDisplay1.FitPage = true;
            dbBlobDisplay1.InterpolationMode = InterpolationMode.High;
            dbBlobDisplay1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
        }
        /// <summary>
        /// Each display control is removed, disposed and set to null, so that the Load methods
        /// create a new one on the next page load.
        /// </summary>
        private void UnloadPage()
        {
            
            if (wbBlobDisplay1 != null)
            {
                this.Controls.Remove(wbBlobDisplay1);
                wbBlobDisplay1.Dispose();
                wbBlobDisplay1 = null;
            }
            if (dbBlobDisplay1 != null)
            {
                this.Controls.Remove(dbBlobDisplay1);
                dbBlobDisplay1.Dispose();
                dbBlobDisplay1 = null;
            }
            if (rtxtBlobDisplay != null)
            {
                this.Controls.Remove(rtxtBlobDisplay);
                rtxtBlobDisplay.Dispose();
                // The font was created in LoadRichTextViewer, so it is disposed here together with
                // the box.
                rtxtBlobDisplay.Font.Dispose();
                rtxtBlobDisplay = null;
            }
        }
        private bool LoadPage(string filename, int rotation, int viewer)
        {
            // Any viewer number other than WebBrowser or TextBox goes to the image viewer, and the
            // toolbar is shown only after that load succeeds.
            if (viewer == (int)DbArchiveLib.DbArchiveClient.ViewerClass.WebBrowser)
            {
                if (!LoadWebBrowserPage(filename)) return false;
            }
            else if (viewer == (int)DbArchiveLib.DbArchiveClient.ViewerClass.TextBox)
            {
                if (!LoadrtxtViewPage(filename)) return false;
            }
            else
            {
                if (!LoaddbViewPage(filename, rotation)) return false;
                tbDisplay.Visible = true;
            }
            return true;
        }
        private bool LoadrtxtViewPage(string filename)
        {
            bool isloaded = false;
            if(rtxtBlobDisplay==null) LoadRichTextViewer();
            try
            {
                // The file is read as plain text, and a failed load shows a warning and returns
                // false.
                rtxtBlobDisplay.LoadFile(filename, RichTextBoxStreamType.PlainText);
                isloaded = true;
            }
            catch (Exception)
            {
                MessageBox.Show("Cannot display document" + filename, "Display", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            return isloaded;
        }
        private bool LoadWebBrowserPage(string filename)
        {
            if (wbBlobDisplay1 == null)
            {
               LoadWebBrowser();
            }
            try
            {
                // A failure while navigating is caught and reported, and the method then returns
                // false.
                wbBlobDisplay1.Navigate(filename);
                return true;
            }
            catch (Exception)
            {
                MessageBox.Show("Cannot display document" + filename, "Display", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
        }
        private bool LoaddbViewPage(string filename, int rotation)
        {
            if (dbBlobDisplay1 == null)
            {
                LoadDbView();
            }
            try
            {
                dbBlobDisplay1.FileName = filename;
                // The page's rotation number is cast straight to the viewer's rotation enum.
                dbBlobDisplay1.Rotation = (DbImageViewer.uctlImageViewer.RotationEnums)rotation;
                // The new file and rotation take effect on the refresh; a failure shows a warning
                // and returns false.
                dbBlobDisplay1.RefreshImage();
                return true;
            }
            catch (Exception)
            {
                MessageBox.Show("Cannot display document" + filename, "Display", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
        }

        //Toolbar Button Actions
        private void tbbtnPrevious_Click(object sender, EventArgs e)
        {
            PreviousPage();
        }

        private void tbbtnNext_Click(object sender, EventArgs e)
        {
            NextPage();
        }

        /// <summary>
        /// These helpers call the image viewer directly; their buttons can be reached only while
        /// the toolbar is visible, which happens after an image page has loaded.
        /// </summary>
        private void FitAll()
        {
            dbBlobDisplay1.FitPage = true;
            dbBlobDisplay1.RefreshImage();
        }

        private void FitWidth()
        {
            dbBlobDisplay1.FitToWidth();
        }

        private void Zoom100()
        {
            dbBlobDisplay1.ActualSize();
        }

        private void ZoomIn()
        {
            // The zoom steps are not exact inverses: zooming in and then out gives 1.24 × 0.8 =
            // 0.992 of the starting scale.
            dbBlobDisplay1.ZoomBy(1.24f);
        }

        private void ZoomOut()
        {
            dbBlobDisplay1.ZoomBy(0.8f);
        }

        /// <summary>
        /// Always returns 1, and the click handlers ignore the result.
        /// </summary>
        private int Rotate(bool bclockwise)
        {
            dbBlobDisplay1.Rotate(bclockwise);
            return 1;
        }

        private void tbbtnZoom100_Click(object sender, EventArgs e)
        {
            Zoom100();
        }

        private void tbbtnFitWidth_Click(object sender, EventArgs e)
        {
            FitWidth();
        }

        private void tbbtnFitPage_Click(object sender, EventArgs e)
        {
            FitAll();
        }

        private void tbbtnRotateLeft_Click(object sender, EventArgs e)
        {
            Rotate(false);
        }

        private void tbbtnZoomIn_Click(object sender, EventArgs e)
        {
            ZoomIn();
        }

        private void tbbtnZoomOut_Click(object sender, EventArgs e)
        {
            ZoomOut();
        }

        private void tbbtnRotateRight_Click(object sender, EventArgs e)
        {
            Rotate(true);
        }
        /// <summary>
        /// Keeps m_pagepos between 1 and SidesCount and disables the buttons that point past either
        /// end; with a single side, all four page buttons are disabled.
        /// </summary>
        private void SetToolbarStatus()
        {
            int nsides = objBlobContainer.SidesCount;
            Boolean bEnablePrevious = true;
            Boolean bEnableNext =true;
            Boolean bEnableFirst = true;
            Boolean bEnableLast = true;
            if (m_pagepos <= 1) 
            {
                bEnablePrevious = false;
                bEnableFirst = false;
                m_pagepos = 1;
            }
            if (m_pagepos >= nsides)
            {
                bEnableNext = false;
                bEnableLast = false;
                m_pagepos = nsides;
            }
            tbbtnPrevious.Enabled = bEnablePrevious;
            tbbtnNext.Enabled = bEnableNext;
            tbbtnFirst.Enabled = bEnableFirst;
            tbbtnLast.Enabled = bEnableLast;
        }

        private void tbbtnFirst_Click(object sender, EventArgs e)
        {
            FirstPage();
        }

        private void tbbtnLast_Click(object sender, EventArgs e)
        {
            LastPage();
        }
    }
}
