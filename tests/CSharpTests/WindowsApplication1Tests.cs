/*
 * Shows Form1 while queued dialog results answer its message boxes in order, then checks which
 * prompts appeared and whether the form stayed visible.
 */
using System.Windows.Forms;
using VBTests;
using Xunit;

public class WindowsApplication1Tests
{
    [Fact]
    public void NoClosesTheFormBeforeItIsShown()
    {
        // The two OKs answer the greeting boxes and the third result answers the "Show form?" box.
        using (var boxes = new Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.No))
        using (var form = new WindowsApplication1.Form1())
        {
            form.Show();
            // Answering No leaves the form hidden even though Show was called.
            Assert.False(form.Visible);
            Assert.Equal(new[] { "Hello, from WindowsApplication1", "Hello, from WindowsApplication1", "Show form?", "Click 'OK' to exit." }, boxes.Shown);
            Assert.Equal("Show Form Message Box", boxes.Titles[2]);
        }
    }

    [Fact]
    public void YesShowsTheForm()
    {
        using (var boxes = new Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.Yes))
        using (var form = new WindowsApplication1.Form1())
        {
            form.Show();
            Assert.True(form.Visible);
            // With Yes, the fourth box asks for OK to show the form rather than to exit.
            Assert.Equal("Click 'OK' to show form.", boxes.Shown[3]);
        }
    }
}
