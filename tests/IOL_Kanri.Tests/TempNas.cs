using System;
using System.IO;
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

        internal static object Field(object form, string name)
        {
            return form.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(form);
        }
    }
}
