/*
 * Checks the Annotations list's automatic naming, case-insensitive lookup, selection moves and
 * copying of single annotations; most facts build their list with List, which adds one annotation
 * per given name, an empty name meaning unnamed.
 */
using System.Drawing;
using DbImageViewer;
using Xunit;

public class AnnotationTests
{
    static Annotations List(params string[] names)
    {
        Annotations list = new Annotations();
        foreach (string name in names) list.Add(new Annotation { Name = name });
        return list;
    }

    [Fact]
    public void AddNamesUnnamedItemsRefillingGaps()
    {
        // An unnamed annotation gets the lowest whole number not yet used: with "1" and "3" taken,
        // the empty third name becomes "2", the next unnamed one "4", and an explicit name is kept
        // as given.
        Annotations list = List("1", "3", "");
        Assert.Equal("2", list[2].Name);
        list.Add(new Annotation());
        Assert.Equal("4", list[3].Name);
        list.Add(new Annotation { Name = "Note" });
        Assert.Equal("Note", list[4].Name);
    }

    [Fact]
    public void FindAnnotationMatchesNamesIgnoringCase()
    {
        Annotations list = List("a", "B", "A");
        // "A" finds the lowercase "a" at index 0, the first case-insensitive match, not the
        // exact-case one at index 2.
        Assert.Same(list[0], list.FindAnnotation("A"));
        Assert.Null(list.FindAnnotation(""));
        Assert.Null(list.FindAnnotation(null));
        Assert.Null(list.FindAnnotation("c"));

        // The ref overload also reports the match's index; when nothing matches, idx is left at
        // the list's count, 3 here.
        int idx = 0;
        Assert.Same(list[1], list.FindAnnotation("b", ref idx));
        Assert.Equal(1, idx);
        idx = 0;
        Assert.Null(list.FindAnnotation("c", ref idx));
        Assert.Equal(3, idx);
    }

    [Fact]
    public void SelectNextTakesTheLastUsableAnnotation()
    {
        // Deleted, hidden and disabled annotations are passed over: from index 0, with 3 deleted
        // and 2 hidden, the selection moves to 1; once 1 and then 0 are disabled, nothing usable
        // remains and no annotation stays selected.
        Annotations list = List("", "", "", "");
        list[0].Selected = true;
        list[3].MarkForDelete();
        list[2].Visible = false;
        list.SelectNext();
        Assert.True(list[1].Selected);
        Assert.False(list[0].Selected);

        list[1].Enabled = false;
        list.SelectNext();
        Assert.True(list[0].Selected);

        list[0].Enabled = false;
        list.SelectNext();
        Assert.DoesNotContain(list, a => a.Selected);
    }

    [Fact]
    public void GetSelectedReturnsTheLastSelectedAndItsIndex()
    {
        Annotations list = List("", "", "");
        int idx = 0;
        Assert.Null(list.GetSelected(ref idx));
        // With nothing selected the index comes back as -1; with two selected, the later one and
        // its index are returned.
        Assert.Equal(-1, idx);
        list[0].Selected = list[1].Selected = true;
        Assert.Same(list[1], list.GetSelected(ref idx));
        Assert.Equal(1, idx);
        list.DeselectAnnotations();
        Assert.Null(list.GetSelected(ref idx));
    }

    [Fact]
    public void CopyCarriesLookAndBoundsButNotNameTextOrDeletion()
    {
        Annotation a = new Annotation { Name = "7", Text = "note", Type = 3, BackColor = Color.Red, Left = 5, Top = 6, Width = 7, Height = 8, Visible = false, Selected = true, Transparency = 40 };
        a.MarkForDelete();
        // Marking a second time still leaves the annotation deleted.
        a.MarkForDelete();
        Assert.True(a.Deleted);
        Annotation copy = a.Copy();
        Assert.Equal(new object[] { 3, Color.Red, 5, 6, 7, 8, false, true, 40 },
            new object[] { copy.Type, copy.BackColor, copy.Left, copy.Top, copy.Width, copy.Height, copy.Visible, copy.Selected, copy.Transparency });
        Assert.Equal("", copy.Name);
        Assert.Equal("", copy.Text);
        Assert.False(copy.Deleted);
    }
}
