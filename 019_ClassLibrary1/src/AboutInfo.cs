/*
 * Builds a fixed about text, separating its title and lines with bare carriage returns.
 */
using Microsoft.VisualBasic;

namespace ClassLibrary1
{
    public class AboutInfo
    {
        public AboutInfo()
        {
        }

        public string About()
        {
            // StrDup doubles the carriage return, leaving a blank line after the title.
            return "About ClassLibrary1" + Strings.StrDup(2, "\r") + "This is my story.\rThis is my song.";
        }
    }
}
