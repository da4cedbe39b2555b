/*
 * Keeps a list of annotations with case-insensitive name lookup, automatic numeric names for
 * unnamed items, and selection helpers. Add calls FindAnnotation through NextName to pick the
 * lowest unused number. SelectNext and GetSelected both scan from the end of the list, so the last
 * matching item wins.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing.Drawing2D;

namespace DbImageViewer
{
#region Annotations

        public class Annotations : List<Annotation>
        {

            /// <summary>
            /// Each non-matching item advances idx, so a caller starting at zero gets the match's
            /// position; when nothing matches, idx ends at its start value plus Count.
            /// </summary>
            public Annotation FindAnnotation(string name, ref int idx)
            {
                foreach (Annotation dannottest in this)
                {
                    if (name.ToUpper() == dannottest.Name.ToUpper())
                        return dannottest;

                    idx++;
                }
                return null;

            }

            public Annotation FindAnnotation(string name)
            {

                if (name == null) return null;
                if (name == "") return null;

                List<Annotation> Results = FindAll(delegate(Annotation dannottest) { return (dannottest.Name.ToUpper() == name.ToUpper()); });

                if (Results.Count == 0) return null;

                return Results[0];

            }

            /// <summary>
            /// Because this hides List.Add with new, a call made through a List&lt;Annotation&gt;
            /// reference skips the automatic naming.
            /// </summary>
            public new void Add(Annotation item)
            {
                if (item.Name == "")
                    item.Name = NextName();

                base.Add(item);
            }


            private string NextName()
            {
                string name = "";
                // With names "1" and "3" present, the loop tries 1 (taken), then 2 (free), and
                // returns "2".
                for (int i = 1; true; i++)
                {
                    name = i.ToString();
                    if (FindAnnotation(name) == null) break;
                }
                return name;
            }


            public void DeselectAnnotations()
            {
                foreach (Annotation dann in this)
                    dann.Selected = false;
                
            }

            public void SelectNext()
            {
                if (Count == 0) return;
                DeselectAnnotations();
                // If no annotation is undeleted, visible and enabled, every item stays deselected.
                for (int Idx = Count - 1; Idx >= 0; Idx--)
                {
                    Annotation dann = this[Idx];
                    if (!dann.Deleted && dann.Visible && dann.Enabled)
                    {
                        dann.Selected = true;
                        break;
                    }
                }

            }

            public Annotation GetSelected(ref int idx)
            {
                if (Count == 0) return null;

                // When nothing is selected, idx ends at -1.
                for (idx = Count - 1; idx >= 0; idx--)
                {
                    Annotation dannottest = this[idx];
                    if (dannottest.Selected)
                        return dannottest;
                }
                return null;
            }
        }

#endregion

}
