/*
 * Declares the delegate signatures for annotation events, each passing the affected Annotation and
 * its index.
 */
using System;
using System.Drawing.Drawing2D;

namespace DbImageViewer
{
	// Delegates for events exposed
	public delegate void AnnotationSelected(object sender, System.Windows.Forms.MouseEventArgs e, Annotation annot, int annotidx);
	public delegate void AnnotationDoubleClicked(object sender, System.EventArgs e, Annotation annot, int annotidx);

	/// <summary>
	/// These three lifecycle delegates carry no sender or event arguments.
	/// </summary>
	public delegate void AnnotationCreated(Annotation annot, int annotidx);
	public delegate void AnnotationEdited(Annotation annot, int annotidx);
	public delegate void AnnotationDeleted(Annotation annot, int annotidx);
}
