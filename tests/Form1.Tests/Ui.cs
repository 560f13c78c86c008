using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

[CollectionDefinition("Form1")]
public class Form1Collection { }

/// <summary>
/// Runs Form1 on one UI thread for every test, in a folder of its own (the program keeps its
/// files beside it), answers the message boxes it opens and reaches its private controls.
/// </summary>
static class Ui
{
    static Thread thread;
    static Control anchor;

    public static void Run(Action action)
    {
        if (thread == null)
        {
            var ready = new ManualResetEvent(false);
            thread = new Thread(() =>
            {
                anchor = new Control();
                anchor.CreateControl();
                ready.Set();
                Application.Run();
            });
            thread.SetApartmentState(ApartmentState.STA);
            thread.IsBackground = true;
            thread.Start();
            ready.WaitOne();
        }
        Exception failure = null;
        anchor.Invoke((Action)(() =>
        {
            try { action(); }
            catch (Exception ex) { failure = ex; }
        }));
        if (failure != null) throw new Exception(failure.ToString(), failure);
    }

    /// <summary>
    /// A fresh working folder, as a user's: the setup file points at the device list.
    /// </summary>
    public static string NewFolder()
    {
        string dir = Path.Combine(Path.GetTempPath(), "form1-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(dir);
        Environment.CurrentDirectory = dir;
        return dir;
    }

    /// <summary>
    /// While action runs, each message box shown is answered with the next of answers (Yes when
    /// none is left). Returns the titles of the boxes.
    /// </summary>
    public static List<string> Answering(Action action, params DialogResult[] answers) => AnsweringFile(action, null, answers);

    /// <summary>
    /// Fills a file dialog with a path and accepts it, as a user typing the name would.
    /// </summary>
    public static void ChooseFile(Form dialog, string path)
    {
        var all = new List<Control>();
        var pending = new Stack<Control>(dialog.Controls.Cast<Control>());
        while (pending.Count > 0)
        {
            Control c = pending.Pop();
            all.Add(c);
            foreach (Control child in c.Controls) pending.Push(child);
        }
        all.OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = path;
        all.OfType<Button>().First(b => b.DialogResult == DialogResult.OK || b.Text == "Open" || b.Text == "Save").PerformClick();
    }

    /// <summary>
    /// Like Answering, and a file dialog is given the path.
    /// </summary>
    public static List<string> AnsweringFile(Action action, string path, params DialogResult[] answers)
    {
        var seen = new List<string>();
        var pending = new Queue<DialogResult>(answers);
        var handled = new HashSet<Form>();
        var timer = new System.Windows.Forms.Timer { Interval = 150 };
        timer.Tick += (s, e) =>
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
            {
                if (!f.Modal || !f.Visible || handled.Contains(f)) continue;
                handled.Add(f);
                seen.Add(f.Text);
                bool isFile = f.Controls.Cast<Control>().Any(c => c.GetType().Name.Contains("FileDialog") || c.GetType().Name.Contains("MWF"));
                var answer = pending.Count > 0 && !isFile ? pending.Dequeue() : DialogResult.Yes;
                f.BeginInvoke((Action)(() => { if (isFile) ChooseFile(f, path); else f.DialogResult = answer; }));
                return;
            }
        };
        timer.Start();
        try { action(); }
        finally { timer.Stop(); }
        return seen;
    }

    public static T Get<T>(object form, string field) =>
        (T)form.GetType().GetField(field, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);

    // As a user would: the button's tab page is brought to the front first.
    public static void Click(object form, string button)
    {
        Button b = Get<Button>(form, button);
        for (Control c = b; c != null; c = c.Parent)
        {
            if (c is TabPage page) ((TabControl)page.Parent).SelectedTab = page;
        }
        b.PerformClick();
    }

    public static void SetText(object form, string textBox, string text) => Get<Control>(form, textBox).Text = text;

    public static string Text(object form, string control) => Get<Control>(form, control).Text;
}
