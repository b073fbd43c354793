/*
 * Opens the phone list page on the web host and checks the grid's header row, its first and last
 * data rows and its row count.
 */
using VBTests;
using Xunit;

/// <summary>009's page on the web host.</summary>
public class SecurePhoneListTests
{
    [Fact]
    public void GridListsEachEmployeesNameAndPhone()
    {
        var page = new Browser();
        page.Open("/SecurePhoneList/Phones.aspx");
        var rows = page.Rows();
        Assert.Equal(new[] { "FirstName", "LastName", "Phone" }, rows[0]);
        Assert.Equal(new[] { "Nancy", "Davolio", "(206) 555-9857" }, rows[1]);
        Assert.Equal(new[] { "Anne", "Dodsworth", "(71) 555-4444" }, rows[9]);
        // Ten rows means the header plus nine employees, so rows[9] is the last one.
        Assert.Equal(10, rows.Count);
    }
}
