/*
 * Checks that About separates its heading, a blank line and two lines with bare carriage returns,
 * with none at the end.
 */
using Xunit;

public class ClassLibrary1Tests
{
    [Fact]
    public void AboutGivesTheHeadingABlankLineAndTheTwoLines()
    {
        Assert.Equal("About ClassLibrary1\r\rThis is my story.\rThis is my song.", new ClassLibrary1.AboutInfo().About());
    }
}
