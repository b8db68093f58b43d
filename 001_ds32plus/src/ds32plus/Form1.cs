/*
 * On load, the form checks for test.txt beside the running program, picks the first Realpole
 * executable found in that folder, and puts a shortcut to it on the desktop, then asks whether to
 * add one to the Start menu. Form1_Load makes these choices and passes each path to
 * CreateShortcut, which builds the .lnk file through the WScript.Shell COM object and the
 * IWshShortcut interface. If test.txt or every executable is missing, ShowCustomErrorMessage shows
 * a modal error window instead. In every case the handler ends by calling Application.Exit.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.Resources;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using IWshRuntimeLibrary;

namespace ds32plus
{
    [DesignerGenerated()]
    public class Form1 : Form
    {
        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // components stays null unless the designer adds components, so the check is
                // needed; finally makes sure base disposal still runs if disposing the container
                // throws.
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        private System.ComponentModel.IContainer components;
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            SuspendLayout();
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(284, 262);
            Name = "Form1";
            Text = "Form1";
            ResumeLayout(false);
        }

        public Form1()
        {
            // This call is required by the designer.
            InitializeComponent();
            // The handler is attached after InitializeComponent and runs when the form is first
            // loaded, which is where all the work of this form happens.
            Load += Form1_Load;
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            // Get Desktop folder path
            string desktopPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop);
            // Array order sets priority: Realpole.exe wins over Realpole32.exe, which wins over
            // Realpole64.exe, because the loop below stops at the first file that exists.
            string[] exeOptions = {
                System.IO.Path.Combine(Application.StartupPath, "Realpole.exe"),
                System.IO.Path.Combine(Application.StartupPath, "Realpole32.exe"),
                System.IO.Path.Combine(Application.StartupPath, "Realpole64.exe")
            };
            // Only the existence of test.txt is checked; its content is never read.
            string testFilePath = System.IO.Path.Combine(Application.StartupPath, "test.txt");

            // Check if test.txt exists
            if (System.IO.File.Exists(testFilePath))
            {
                // Find which exe exists
                string exePath = null;
                foreach (string exe in exeOptions)
                {
                    if (System.IO.File.Exists(exe))
                    {
                        exePath = exe;
                        break;
                    }
                }
                if (!string.IsNullOrEmpty(exePath))
                {
                    string exeName = System.IO.Path.GetFileNameWithoutExtension(exePath);
                    // For example, a target of C:\App\Realpole32.exe gives exeName Realpole32 and
                    // the shortcut Realpole32 Shortcut.lnk in the desktop folder.
                    string shortcutPath = System.IO.Path.Combine(desktopPath, $"{exeName} Shortcut.lnk");

                    // Create desktop shortcut
                    CreateShortcut(shortcutPath, exePath);

                    // Show success message
                    MessageBox.Show(this, "Desktop shortcut created successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information);

                    // Ask about Start menu shortcut
                    DialogResult result = MessageBox.Show(this, "Do you want to create a Start menu shortcut?", "Create Start Menu Shortcut", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                    // Any answer other than Yes skips the Start menu shortcut.
                    if (result == DialogResult.Yes)
                    {
                        // The shortcut goes directly into the current user's Start Menu folder,
                        // not into a Programs subfolder.
                        string startMenuPath = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu);
                        string startMenuShortcutPath = System.IO.Path.Combine(startMenuPath, $"{exeName} Shortcut.lnk");
                        CreateShortcut(startMenuShortcutPath, exePath);
                        MessageBox.Show(this, "Start menu shortcut created successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }

                    this.Activate();
                }
                else
                {
                    ShowCustomErrorMessage();
                }
            }
            else
            {
                ShowCustomErrorMessage();
            }
            // Every branch above reaches this line, and each message box or dialog is modal, so
            // the user has closed them all before the application quits.
            Application.Exit();
        }

        private void CreateShortcut(string shortcutPath, string targetPath)
        {
            // An existing .lnk at this path is left as it is, so its target and icon are not
            // overwritten; the caller still shows its success message.
            if (!System.IO.File.Exists(shortcutPath))
            {
                // The shell object is created late-bound from its ProgID, so only the members
                // declared on the embedded interfaces can be called on it.
                WshShell shell = (WshShell)Interaction.CreateObject("WScript.Shell");
                IWshShortcut shortcut = (IWshShortcut)shell.CreateShortcut(shortcutPath);
                shortcut.TargetPath = targetPath;
                // The icon is looked for in the target executable's folder, not this program's; if
                // pole01.ico is absent, IconLocation is left unset.
                string exeDirectory = System.IO.Path.GetDirectoryName(targetPath);
                string iconPath = System.IO.Path.Combine(exeDirectory, "pole01.ico");
                if (System.IO.File.Exists(iconPath))
                {
                    shortcut.IconLocation = iconPath;
                }
                // None of the property changes reach the disk until Save writes the file.
                shortcut.Save();
            }
        }

        private void ShowCustomErrorMessage()
        {
            // ControlBox false removes the title-bar buttons, so the OK button is the way this
            // window is meant to be closed.
            Form msgForm = new Form()
            {
                Text = "Direct RunTime Error",
                FormBorderStyle = FormBorderStyle.FixedDialog,
                ControlBox = false,
                SizeGripStyle = SizeGripStyle.Hide
            };
            Label lbl = new Label()
            {
                Text = "This file can only be run from the Realpole.exe program." + System.Environment.NewLine + System.Environment.NewLine + "Run Realpole.exe, choose the Tools menu, and select 'Desktop Shortcut'." + System.Environment.NewLine + System.Environment.NewLine,
                Font = new System.Drawing.Font("Arial", 16f),
                ForeColor = System.Drawing.Color.Red,
                TextAlign = System.Drawing.ContentAlignment.MiddleCenter,
                Dock = DockStyle.Fill
            };
            msgForm.Controls.Add(lbl);
            // Because the button is docked to the bottom, only the height of 50 in Size matters
            // and the width stretches; the label fills the space the button leaves.
            Button okButton = new Button()
            {
                Text = "OK",
                DialogResult = DialogResult.OK,
                Dock = DockStyle.Bottom,
                Size = new System.Drawing.Size(10, 50)
            };
            okButton.Click += (s, e) => { msgForm.Close(); };
            msgForm.Controls.Add(okButton);
            msgForm.Size = new System.Drawing.Size(300, 150);
            msgForm.StartPosition = FormStartPosition.CenterScreen;
            // ShowDialog blocks until the window closes, so Form1_Load does not reach
            // Application.Exit until then.
            msgForm.ShowDialog();
        }
    }
}
