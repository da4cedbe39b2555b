/*
 * Starts a window filled with uctlDbQuery and, once the form has appeared, opens one archive
 * document, logging in either with a user name and password or with a session id; a "multipage"
 * argument is taken out of the list and turns on multipage images.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace DbQueryExample
{
    // Example host of uctlDbQuery:
    //   DbQueryExample server port username password blob [multipage]
    //   DbQueryExample server port sid blob [multipage]
    static class Program
    {
        [STAThread]
        static void Main(string[] args)
        {
            List<string> a = new List<string>(args);
            // Only the first "multipage" is removed, wherever it stands.
            bool multipage = a.Remove("multipage");
            // After that removal, five arguments mean the user and password form, four the session
            // form; "srv 7000 5 11 multipage" leaves four.
            if (a.Count != 4 && a.Count != 5)
            {
                MessageBox.Show("DbQueryExample server port username password blob [multipage]\nDbQueryExample server port sid blob [multipage]", "DbQuery example");
                return;
            }
            Application.EnableVisualStyles();
            Form form = new Form();
            // The blob number is the last argument in both forms.
            form.Text = "DbQuery example - document " + a[a.Count - 1];
            form.Size = new System.Drawing.Size(800, 700);
            DbQuery.uctlDbQuery viewer = new DbQuery.uctlDbQuery();
            viewer.Dock = DockStyle.Fill;
            viewer.MultiPageImage = multipage;
            form.Controls.Add(viewer);
            // A port, session or blob that is not a number throws FormatException here, once the
            // form is showing.
            form.Shown += delegate
            {
                if (a.Count == 5)
                    viewer.ViewBlobDocument(a[0], int.Parse(a[1]), a[2], a[3], int.Parse(a[4]));
                else
                    viewer.ViewBlobDocument(a[0], int.Parse(a[1]), int.Parse(a[2]), int.Parse(a[3]));
            };
            Application.Run(form);
        }
    }
}
