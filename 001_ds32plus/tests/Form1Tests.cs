/*
 * Exercises Form1 end to end under xUnit. Each test gets a fresh random folder under the temp path
 * that holds a Desktop folder and serves as the working folder. It puts empty files beside the
 * program with Beside, then calls Run, which answers Form1's dialogs from a timer while the real
 * message loop runs. The test then checks the dialog titles seen and reads shortcut files as
 * TargetPath= and IconLocation= lines.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using ds32plus;
using Xunit;

public class Form1Tests : IDisposable
{
    readonly string work = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
    readonly string desktop;
    /// <summary>
    /// Files written into Application.StartupPath lie outside work, so they are tracked here and
    /// deleted one by one in Dispose.
    /// </summary>
    readonly List<string> beside = new List<string>();

    public Form1Tests()
    {
        // Mono takes the Desktop folder from XDG_DESKTOP_DIR; the Start menu is the working folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(work, "Desktop"));
        desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop);
        // Desktop lies inside work, so this also creates work itself, which the recursive delete
        // in Dispose expects to exist.
        Directory.CreateDirectory(desktop);
        Environment.CurrentDirectory = work;
    }

    public void Dispose()
    {
        foreach (string f in beside) File.Delete(f);
        // Leave work before deleting it, since a current directory inside it can block the
        // recursive delete.
        Environment.CurrentDirectory = Path.GetTempPath();
        Directory.Delete(work, true);
    }

    // Puts empty files beside the program, where Form1 looks for them.
    void Beside(params string[] names)
    {
        foreach (string n in names)
        {
            string f = Path.Combine(Application.StartupPath, n);
            File.WriteAllText(f, "");
            beside.Add(f);
        }
    }

    static string Shortcut(string folder, string exe)
    {
        return Path.Combine(folder, exe + " Shortcut.lnk");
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
            // After 20 seconds the message loop is ended so a stuck dialog cannot hang the run,
            // and the assert after Application.Run then fails the test.
            if (clock.Elapsed.TotalSeconds > 20) Application.Exit();
            // Excluding the form just clicked keeps a dialog that is still closing from being
            // recorded and clicked twice.
            Form box = Application.OpenForms.Cast<Form>().LastOrDefault(f => !(f is Form1) && f.Visible && f != last);
            if (box == null) return;
            last = box;
            seen.Add(box.Text);
            // With no answers left the text is null, which matches no button, so the first button
            // is clicked.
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

        // Realpole32.exe is picked over Realpole64.exe, and pole01.ico becomes the icon.
        Assert.Equal(new[] { "Success", "Create Start Menu Shortcut" }, Run("OK", "No"));

        Assert.Equal(new[] {
            "TargetPath=" + Path.Combine(Application.StartupPath, "Realpole32.exe"),
            "IconLocation=" + Path.Combine(Application.StartupPath, "pole01.ico") }, File.ReadAllLines(link));
        Assert.Equal(new[] { link }, Directory.GetFiles(desktop));
        // Answering No writes nothing into the working folder.
        Assert.Empty(Directory.GetFiles(work));
    }

    [Fact]
    public void YesMakesStartMenuShortcutToo()
    {
        Beside("test.txt", "Realpole.exe");
        string link = Shortcut(Environment.GetFolderPath(Environment.SpecialFolder.StartMenu), "Realpole");

        Assert.Equal(new[] { "Success", "Create Start Menu Shortcut", "Success" }, Run("OK", "Yes", "OK"));

        // With no .ico beside the program, IconLocation is saved empty.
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

        // Realpole.exe without test.txt, and test.txt without any executable, both end with only
        // the error dialog.
        Assert.Equal(new[] { "Direct RunTime Error" }, Run("OK"));

        Assert.Empty(Directory.GetFiles(desktop));
    }
}
