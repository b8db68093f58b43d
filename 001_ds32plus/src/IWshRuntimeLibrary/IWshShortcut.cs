using System.Reflection;
using System.Runtime.InteropServices;

namespace IWshRuntimeLibrary
{
    /// <summary>
    /// Embedded interop type for the Windows Script Host shortcut object; only the members declared
    /// here can be used.
    /// </summary>
    [ComImport]
    [DefaultMember("FullName")]
    [Guid("F935DC23-1CF0-11D0-ADB9-00C04FD58A0B")]
    [TypeIdentifier]
    public interface IWshShortcut
    {

        [DispId(0)]
        string FullName { [DispId(0)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        /// <summary>
        /// Dispatch IDs and vtable slots must match the COM object's own, or the call reaches the wrong
        /// member; each _VtblGap placeholder holds the slots of members not declared here.
        /// </summary>
        void _VtblGap1_6();

        [DispId(1003)]
        string IconLocation { [DispId(1003)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(1003)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        void _VtblGap2_1();

        [DispId(1005)]
        string TargetPath { [DispId(1005)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(1005)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        void _VtblGap3_5();

        [DispId(2001)]
        void Save();
    }
}
