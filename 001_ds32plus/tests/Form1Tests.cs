using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using ds32plus;
using Xunit;

public class Form1Tests : IDisposable
{
    readonly string desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop);
    readonly string work = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
    readonly List<string> made = new List<string>();

    public Form1Tests()
    {
        Directory.CreateDirectory(desktop);
        Directory.CreateDirectory(work);
        Environment.CurrentDirectory = work;
    }

    public void Dispose()
    {
        foreach (string f in made) File.Delete(f);
        Directory.Delete(work, true);
    }

    void Beside(params string[] names)
    {
        foreach (string n in names)
        {
            string f = Path.Combine(Application.StartupPath, n);
            File.WriteAllText(f, "");
            made.Add(f);
        }
    }

    string Shortcut(string folder, string exe)
    {
        string f = Path.Combine(folder, exe + " Shortcut.lnk");
        made.Add(f);
        return f;
    }

    // Runs Form1 as Program does, clicking the given buttons of the dialogs it opens, in turn
    // (the first button of any dialog past them); returns the dialogs' titles.
    static List<string> Run(params string[] answers)
    {
        var seen = new List<string>();
        var next = new Queue<string>(answers);
        var clock = System.Diagnostics.Stopwatch.StartNew();
        Form last = null;
        var timer = new Timer { Interval = 100 };
        timer.Tick += (s, e) =>
        {
            if (clock.Elapsed.TotalSeconds > 20) Application.Exit();
            Form box = Application.OpenForms.Cast<Form>().LastOrDefault(f => !(f is Form1) && f.Visible && f != last);
            if (box == null) return;
            last = box;
            seen.Add(box.Text);
            string answer = next.Count > 0 ? next.Dequeue() : null;
            var buttons = box.Controls.OfType<Button>();
            (buttons.FirstOrDefault(b => b.Text == answer) ?? buttons.First()).PerformClick();
        };
        timer.Start();
        Application.Run(new Form1());
        timer.Dispose();
        Assert.True(clock.Elapsed.TotalSeconds < 20, "Form1 did not exit");
        return seen;
    }

    [Fact]
    public void MakesDesktopShortcutToFirstExecutableInOrderWithIconAndNoStartMenuOneOnNo()
    {
        Beside("test.txt", "Realpole32.exe", "Realpole64.exe", "pole01.ico");
        string link = Shortcut(desktop, "Realpole32");
        Shortcut(desktop, "Realpole64");

        Assert.Equal(new[] { "Success", "Create Start Menu Shortcut" }, Run("OK", "No"));

        Assert.Equal(new[] {
            "TargetPath=" + Path.Combine(Application.StartupPath, "Realpole32.exe"),
            "IconLocation=" + Path.Combine(Application.StartupPath, "pole01.ico") }, File.ReadAllLines(link));
        Assert.False(File.Exists(Path.Combine(desktop, "Realpole64 Shortcut.lnk")));
        Assert.Empty(Directory.GetFiles(work));
    }

    [Fact]
    public void YesMakesStartMenuShortcutToo()
    {
        Beside("test.txt", "Realpole.exe");
        Shortcut(desktop, "Realpole");
        string link = Shortcut(Environment.GetFolderPath(Environment.SpecialFolder.StartMenu), "Realpole");

        Assert.Equal(new[] { "Success", "Create Start Menu Shortcut", "Success" }, Run("OK", "Yes", "OK"));

        Assert.Equal(new[] { "TargetPath=" + Path.Combine(Application.StartupPath, "Realpole.exe"), "IconLocation=" },
            File.ReadAllLines(Path.Combine(work, link)));
    }

    [Fact]
    public void ExistingShortcutIsLeftAsItIs()
    {
        Beside("test.txt", "Realpole64.exe");
        string link = Shortcut(desktop, "Realpole64");
        File.WriteAllText(link, "earlier");

        Run("OK", "No");

        Assert.Equal("earlier", File.ReadAllText(link));
    }

    [Theory]
    [InlineData("Realpole.exe")]
    [InlineData("test.txt")]
    public void DirectRunShowsErrorAndMakesNoShortcut(string only)
    {
        Beside(only);
        Shortcut(desktop, "Realpole");

        Assert.Equal(new[] { "Direct RunTime Error" }, Run("OK"));

        Assert.False(File.Exists(Path.Combine(desktop, "Realpole Shortcut.lnk")));
    }
}
