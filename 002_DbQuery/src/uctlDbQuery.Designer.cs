namespace DbQuery
{
    partial class uctlDbQuery
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(uctlDbQuery));
            this.tbDisplay = new System.Windows.Forms.ToolStrip();
            this.tbbtnZoomIn = new System.Windows.Forms.ToolStripButton();
            this.tbbtnZoomOut = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.tbbtnZoom100 = new System.Windows.Forms.ToolStripButton();
            this.tbbtnFitWidth = new System.Windows.Forms.ToolStripButton();
            this.tbbtnFitPage = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.tbbtnRotateLeft = new System.Windows.Forms.ToolStripButton();
            this.tbbtnRotateRight = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.tbbtnFirst = new System.Windows.Forms.ToolStripButton();
            this.tbbtnPrevious = new System.Windows.Forms.ToolStripButton();
            this.tbbtnNext = new System.Windows.Forms.ToolStripButton();
            this.tbbtnLast = new System.Windows.Forms.ToolStripButton();
            this.tbDisplay.SuspendLayout();
            this.SuspendLayout();
            // 
            // tbDisplay
            // 
            this.tbDisplay.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.tbDisplay.ImageScalingSize = new System.Drawing.Size(24, 24);
            this.tbDisplay.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tbbtnZoomIn,
            this.tbbtnZoomOut,
            this.toolStripSeparator2,
            this.tbbtnZoom100,
            this.tbbtnFitWidth,
            this.tbbtnFitPage,
            this.toolStripSeparator1,
            this.tbbtnRotateLeft,
            this.tbbtnRotateRight,
            this.toolStripSeparator3,
            this.tbbtnFirst,
            this.tbbtnPrevious,
            this.tbbtnNext,
            this.tbbtnLast});
            this.tbDisplay.Location = new System.Drawing.Point(0, 0);
            this.tbDisplay.Name = "tbDisplay";
            this.tbDisplay.Size = new System.Drawing.Size(360, 31);
            this.tbDisplay.TabIndex = 0;
            this.tbDisplay.Text = "Document Display";
            // 
            // tbbtnZoomIn
            // 
            this.tbbtnZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnZoomIn.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnZoomIn.Image")));
            this.tbbtnZoomIn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.tbbtnZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnZoomIn.Name = "tbbtnZoomIn";
            this.tbbtnZoomIn.Size = new System.Drawing.Size(28, 28);
            this.tbbtnZoomIn.Text = "Zoom In";
            this.tbbtnZoomIn.ToolTipText = "Zoom In";
            this.tbbtnZoomIn.Click += new System.EventHandler(this.tbbtnZoomIn_Click);
            // 
            // tbbtnZoomOut
            // 
            this.tbbtnZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnZoomOut.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnZoomOut.Image")));
            this.tbbtnZoomOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.tbbtnZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnZoomOut.Name = "tbbtnZoomOut";
            this.tbbtnZoomOut.Size = new System.Drawing.Size(28, 28);
            this.tbbtnZoomOut.Text = "Zoom Out";
            this.tbbtnZoomOut.ToolTipText = "Zoom Out";
            this.tbbtnZoomOut.Click += new System.EventHandler(this.tbbtnZoomOut_Click);
            // 
            // toolStripSeparator2
            // 
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            this.toolStripSeparator2.Size = new System.Drawing.Size(6, 31);
            // 
            // tbbtnZoom100
            // 
            this.tbbtnZoom100.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnZoom100.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnZoom100.Image")));
            this.tbbtnZoom100.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.tbbtnZoom100.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnZoom100.Name = "tbbtnZoom100";
            this.tbbtnZoom100.Size = new System.Drawing.Size(28, 28);
            this.tbbtnZoom100.Text = "Actual Size";
            this.tbbtnZoom100.ToolTipText = "Actual Size";
            this.tbbtnZoom100.Click += new System.EventHandler(this.tbbtnZoom100_Click);
            // 
            // tbbtnFitWidth
            // 
            this.tbbtnFitWidth.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnFitWidth.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnFitWidth.Image")));
            this.tbbtnFitWidth.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.tbbtnFitWidth.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnFitWidth.Name = "tbbtnFitWidth";
            this.tbbtnFitWidth.Size = new System.Drawing.Size(28, 28);
            this.tbbtnFitWidth.Text = "Fit Width";
            this.tbbtnFitWidth.ToolTipText = "Fit Width";
            this.tbbtnFitWidth.Click += new System.EventHandler(this.tbbtnFitWidth_Click);
            // 
            // tbbtnFitPage
            // 
            this.tbbtnFitPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnFitPage.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnFitPage.Image")));
            this.tbbtnFitPage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.tbbtnFitPage.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnFitPage.Name = "tbbtnFitPage";
            this.tbbtnFitPage.Size = new System.Drawing.Size(28, 28);
            this.tbbtnFitPage.Text = "Fit Page";
            this.tbbtnFitPage.ToolTipText = "Fit Page";
            this.tbbtnFitPage.Click += new System.EventHandler(this.tbbtnFitPage_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 31);
            // 
            // tbbtnRotateLeft
            // 
            this.tbbtnRotateLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnRotateLeft.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnRotateLeft.Image")));
            this.tbbtnRotateLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.tbbtnRotateLeft.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnRotateLeft.Name = "tbbtnRotateLeft";
            this.tbbtnRotateLeft.Size = new System.Drawing.Size(28, 28);
            this.tbbtnRotateLeft.Text = "Rotate Left";
            this.tbbtnRotateLeft.ToolTipText = "Rotate Left";
            this.tbbtnRotateLeft.Click += new System.EventHandler(this.tbbtnRotateLeft_Click);
            // 
            // tbbtnRotateRight
            // 
            this.tbbtnRotateRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnRotateRight.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnRotateRight.Image")));
            this.tbbtnRotateRight.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.tbbtnRotateRight.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnRotateRight.Name = "tbbtnRotateRight";
            this.tbbtnRotateRight.Size = new System.Drawing.Size(28, 28);
            this.tbbtnRotateRight.Text = "Rotate Right";
            this.tbbtnRotateRight.ToolTipText = "Rotate Right";
            this.tbbtnRotateRight.Click += new System.EventHandler(this.tbbtnRotateRight_Click);
            // 
            // toolStripSeparator3
            // 
            this.toolStripSeparator3.Name = "toolStripSeparator3";
            this.toolStripSeparator3.Size = new System.Drawing.Size(6, 31);
            // 
            // tbbtnFirst
            // 
            this.tbbtnFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnFirst.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnFirst.Image")));
            this.tbbtnFirst.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnFirst.Name = "tbbtnFirst";
            this.tbbtnFirst.Size = new System.Drawing.Size(28, 28);
            this.tbbtnFirst.Text = "toolStripButton1";
            this.tbbtnFirst.ToolTipText = "First Page";
            this.tbbtnFirst.Click += new System.EventHandler(this.tbbtnFirst_Click);
            // 
            // tbbtnPrevious
            // 
            this.tbbtnPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnPrevious.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnPrevious.Image")));
            this.tbbtnPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.tbbtnPrevious.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnPrevious.Name = "tbbtnPrevious";
            this.tbbtnPrevious.Size = new System.Drawing.Size(28, 28);
            this.tbbtnPrevious.Text = "Previous Page";
            this.tbbtnPrevious.ToolTipText = "Previous Page";
            this.tbbtnPrevious.Click += new System.EventHandler(this.tbbtnPrevious_Click);
            // 
            // tbbtnNext
            // 
            this.tbbtnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnNext.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnNext.Image")));
            this.tbbtnNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.tbbtnNext.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnNext.Name = "tbbtnNext";
            this.tbbtnNext.Size = new System.Drawing.Size(28, 28);
            this.tbbtnNext.Text = "Next Page";
            this.tbbtnNext.ToolTipText = "Next Page";
            this.tbbtnNext.Click += new System.EventHandler(this.tbbtnNext_Click);
            // 
            // tbbtnLast
            // 
            this.tbbtnLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tbbtnLast.Image = ((System.Drawing.Image)(resources.GetObject("tbbtnLast.Image")));
            this.tbbtnLast.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tbbtnLast.Name = "tbbtnLast";
            this.tbbtnLast.Size = new System.Drawing.Size(28, 28);
            this.tbbtnLast.Text = "toolStripButton1";
            this.tbbtnLast.ToolTipText = "Last Page";
            this.tbbtnLast.Click += new System.EventHandler(this.tbbtnLast_Click);
            // 
            // uctlDbQuery
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.tbDisplay);
            this.Name = "uctlDbQuery";
            this.Size = new System.Drawing.Size(360, 264);
            this.Load += new System.EventHandler(this.uctlDbQuery_Load);
            this.tbDisplay.ResumeLayout(false);
            this.tbDisplay.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.ToolStrip tbDisplay;
        private System.Windows.Forms.ToolStripButton tbbtnPrevious;
        private System.Windows.Forms.ToolStripButton tbbtnNext;
        private System.Windows.Forms.ToolStripButton tbbtnZoomIn;
        private System.Windows.Forms.ToolStripButton tbbtnZoomOut;
        private System.Windows.Forms.ToolStripButton tbbtnZoom100;
        private System.Windows.Forms.ToolStripButton tbbtnFitWidth;
        private System.Windows.Forms.ToolStripButton tbbtnFitPage;
        private System.Windows.Forms.ToolStripButton tbbtnRotateLeft;
        private System.Windows.Forms.ToolStripButton tbbtnRotateRight;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator3;
        private System.Windows.Forms.ToolStripButton tbbtnFirst;
        private System.Windows.Forms.ToolStripButton tbbtnLast;
    }
}
