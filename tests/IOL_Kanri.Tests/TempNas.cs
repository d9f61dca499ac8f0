using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using Xunit;

namespace IOL_Kanri.Tests
{
    // The forms share My.MyProject.Forms.Form1 and the NAS setting, so their tests run one at a time.
    [CollectionDefinition("Forms", DisableParallelization = true)]
    public class FormsCollection
    {
    }

    /// <summary>
    /// A NAS folder of the test's own, holding IOL.imd, that the NAS setting points at. Disposing it
    /// closes the main window and deletes the folder.
    /// </summary>
    internal sealed class TempNas : IDisposable
    {
        internal readonly string Path = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"));

        internal TempNas(string[] register)
        {
            Directory.CreateDirectory(Path);
            File.WriteAllText(Path + "/IOL.imd", string.Join("\r\n", register) + "\r\n", Encoding.GetEncoding("shift_jis"));
            My.MySettingsProperty.Settings["NAS"] = Path;
        }

        // Shows the program's main window, which reads the register as it loads.
        internal Form1 StartForm1()
        {
            Form1 form = My.MyProject.Forms.Form1;
            form.Show();
            return form;
        }

        public void Dispose()
        {
            My.MyProject.Forms.Form1.Close();
            Directory.Delete(Path, true);
        }

        // Calls a form's private handler or reads its private field.
        internal static object Call(object form, string method, params object[] args)
        {
            return form.GetType().GetMethod(method, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(form, args);
        }

        // Runs the action while a timer closes every message box that it opens.
        internal static void DismissingMessageBoxes(Action action)
        {
            using (var timer = new System.Windows.Forms.Timer { Interval = 200 })
            {
                timer.Tick += (s, e) =>
                {
                    foreach (var box in System.Windows.Forms.Application.OpenForms.Cast<System.Windows.Forms.Form>().Where(f => f.GetType().Name.Contains("MessageBox")).ToList())
                        box.Close();
                };
                timer.Start();
                action();
            }
        }

        internal static object Field(object form, string name)
        {
            return form.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(form);
        }
    }
}
