// Stand-in for the Windows Script Host shell object ("WScript.Shell"), which exists only on
// Windows. Save writes a plain text file at the shortcut's path naming its target and icon.
using System.IO;
using System.Runtime.InteropServices;
using IWshRuntimeLibrary;

namespace stubs
{
    [ProgId("WScript.Shell")]
    public class WScriptShell : WshShell
    {
        public object CreateShortcut(string PathLink)
        {
            return new WshShortcut(PathLink);
        }
    }

    public class WshShortcut : IWshShortcut
    {
        public WshShortcut(string fullName)
        {
            FullName = fullName;
        }

        public string FullName { get; }

        public string IconLocation { get; set; }

        public string TargetPath { get; set; }

        public void Save()
        {
            File.WriteAllLines(FullName, new[] { "TargetPath=" + TargetPath, "IconLocation=" + IconLocation });
        }
    }
}
