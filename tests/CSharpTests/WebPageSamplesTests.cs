/*
 * Tests the members pages through a browser on the web host: without logging in, the menu
 * redirects to a page linking back to log-in; each member with their own password reaches the
 * menu; a wrong password lands on an error page.
 */
using VBTests;
using Xunit;

/// <summary>032's members page on the web host.</summary>
public class WebPageSamplesTests
{
    /// <summary>
    /// Fills both fields on the log-in page, clicks LogIn and returns the browser so callers can
    /// check the address it lands on.
    /// </summary>
    private static Browser LogIn(string memberID, string password)
    {
        var page = new Browser();
        page.Open("/WebPageSamples/Login.aspx");
        page.Click("LogIn", "MemberID", memberID, "Password", password);
        return page;
    }

    [Fact]
    public void WithoutLoggingInTheMenuSendsToNotLoggedInWhichLinksToTheLogIn()
    {
        var page = new Browser();
        page.Open("/WebPageSamples/ASPNETMenu.aspx");
        Assert.Equal("/WebPageSamples/NotLoggedIn.htm", page.Address.AbsolutePath);
        Assert.Contains("href=\"Login.aspx\"", page.Html);
    }

    [Fact]
    public void EachMemberWithTheirPasswordSeesTheMenu()
    {
        foreach (var member in new[] { new[] { "jdoe", "PASSWORD_PLACEHOLDER_1" }, new[] { "msmith", "PASSWORD_PLACEHOLDER_2" } })
        {
            var page = LogIn(member[0], member[1]);
            Assert.Equal("/WebPageSamples/ASPNETMenu.aspx", page.Address.AbsolutePath);
            Assert.Contains("Members Menu", page.Html);
        }
    }

    [Fact]
    public void AWrongPasswordSendsToBadMemberIDPassword()
    {
        // The ID exists but the password belongs to the other member, so the pair doesn't match.
        Assert.Equal("/WebPageSamples/BadMemberIDPassword.htm", LogIn("jdoe", "PASSWORD_PLACEHOLDER_2").Address.AbsolutePath);
    }
}
