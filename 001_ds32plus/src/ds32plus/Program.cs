/*
 * Runs Form1 on an STA thread until its message loop ends.
 */
using System;
using System.Windows.Forms;

namespace ds32plus
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.Run(new Form1());
        }
    }
}
