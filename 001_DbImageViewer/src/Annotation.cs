/*
 * Holds one annotation's state as plain fields behind get/set properties: font, date, time and
 * user text, colors, border, transparency, position, size and visibility flags. No setter
 * validates or clamps its input. Copy duplicates only the appearance, geometry and state fields
 * into a fresh instance, and the deleted flag can only be turned on, through MarkForDelete.
 */
using System;
using System.Drawing;

namespace DbImageViewer
{
	public class Annotation
	{
		string m_fontname   = "";
		int    m_fontsize   = 20;
		string m_date       = "";
		string m_time       = "";
		string m_userdata   = "";

		/// <summary>
		/// Read-only from outside; only MarkForDelete sets it, and nothing here resets it to false.
		/// </summary>
		bool m_deleted      = false;
		string m_text       = "";
		bool m_selected     = false;

		string m_name       = "";
		string m_tag        = "";

		int m_type          = 1;
		Color m_backcolor   = Color.Lime;
		Color m_bordercolor = Color.Black;
		Color m_forecolor   = Color.Black;
		bool m_bordervisible = false;
		/// <summary>
		/// Defaults to 100; the setter accepts any int, so keeping it in range is up to callers.
		/// </summary>
		int m_transparency  = 100;

		/// <summary>
		/// The defaults give a 100 by 100 box at the origin; negative sizes are not rejected.
		/// </summary>
		int m_left          = 0;
		int m_top           = 0;
		int m_width         = 100;
		int m_height        = 100;
		bool m_visible      = true;
		bool m_enabled      = true;

		#region Properties
		public string FontName { get { return m_fontname; } set { m_fontname = value; } }
		public int    FontSize { get { return m_fontsize; } set { m_fontsize = value; } }

		public string Date { get { return m_date; } set { m_date = value; } }
		public string Time { get { return m_time; } set { m_time = value; } }
		public string UserData { get { return m_userdata; } set { m_userdata = value; } }

		public bool Deleted { get { return m_deleted; } }

		public string Text { get { return m_text; } set { m_text = value; } }
		public bool Selected { get { return m_selected; } set { m_selected = value; } }

		public string Name { get { return m_name; } set { m_name = value; } }
		public string Tag { get { return m_tag; } set { m_tag = value; } }

		public int  Type { get { return m_type; } set { m_type = value; } }
		public Color BackColor { get { return m_backcolor; } set { m_backcolor = value; } }
		public Color BorderColor { get { return m_bordercolor; } set { m_bordercolor = value; } }
		public Color ForeColor   { get { return m_forecolor;   } set { m_forecolor   = value; } }
		public bool BorderVisible { get { return m_bordervisible; } set { m_bordervisible = value; } }
		public int Transparency { get { return m_transparency; } set { m_transparency = value; } }

		public int  Left { get { return m_left; }   set { m_left = value; } }
		public int  Top { get { return m_top; }     set { m_top = value; } }
		public int  Width { get { return m_width; } set { m_width = value; } }
		public int  Height { get { return m_height; } set { m_height = value; } }
		public bool Visible { get { return m_visible; } set { m_visible = value; } }
		public bool Enabled { get { return m_enabled; } set { m_enabled = value; } }
		#endregion

		public Annotation()
		{
		}

		/// <summary>
		/// Font name and size, date, time, user data, text, name and tag are not copied and keep
		/// their defaults in the copy. The copy is never marked deleted, even when the source is.
		/// </summary>
		public Annotation Copy()
		{
			Annotation annot = new Annotation();
			annot.Type        = m_type;
			annot.BackColor   = m_backcolor;
			annot.BorderColor = m_bordercolor;
			annot.ForeColor   = m_forecolor;
			annot.BorderVisible = m_bordervisible;
			annot.Transparency = m_transparency;
			annot.Left        = m_left;
			annot.Top         = m_top;
			annot.Width       = m_width;
			annot.Height      = m_height;
			annot.Visible     = m_visible;
			annot.Enabled     = m_enabled;
			annot.Selected    = m_selected;

			return annot;
		}

		/// <summary>
		/// Only sets the flag; removing the annotation is left to whatever reads Deleted.
		/// </summary>
		public void MarkForDelete()
		{
			m_deleted = true;
		}
	}
}
