// Stand-in for Notepad.exe, the Windows host program RenraTro starts to view received data:
// shows the text file named on the command line in a read-only window.
using System;
using System.IO;
using System.Windows.Forms;

static class Notepad
{
    [STAThread]
    static void Main(string[] args)
    {
        string file = args.Length > 0 ? args[0].Trim('"') : "";
        Form form = new Form();
        form.Text = Path.GetFileName(file) + " - Notepad";
        form.Width = 640;
        form.Height = 480;
        TextBox text = new TextBox();
        text.Multiline = true;
        text.ReadOnly = true;
        text.ScrollBars = ScrollBars.Both;
        text.Dock = DockStyle.Fill;
        text.Text = File.Exists(file) ? File.ReadAllText(file) : "";
        form.Controls.Add(text);
        Application.Run(form);
    }
}
