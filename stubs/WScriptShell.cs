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

        // Vtable slot placeholders of the interop interfaces; never called.
        void WshShell._VtblGap1_4() { }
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

        void IWshShortcut._VtblGap1_6() { }

        void IWshShortcut._VtblGap2_1() { }

        void IWshShortcut._VtblGap3_5() { }

        public void Save()
        {
            File.WriteAllLines(FullName, new[] { "TargetPath=" + TargetPath, "IconLocation=" + IconLocation });
        }
    }
}
