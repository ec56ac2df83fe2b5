using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.IO.Compression;
using System.Reflection;
using System.Windows.Forms;

namespace SelfExtractor
{
    // The template ArchiveCompiler builds each archive from: it inserts the assembly attributes
    // above, replaces the three marked lines below whole, and defines ALLOW_PATH_CHANGE,
    // SHOW_BEGIN_PROMPT, SHOW_FINISH_MESSAGE and SHOW_EXTRACTION_PROGRESS as the archive asks.
    // Each embedded file is named "<file name>.gz<task>".
    static class Program
    {
        const string beginPromptText = @"";
        const string finishMessageText = @"";

        [STAThread]
        static void Main()
        {
            string defaultExtractPath = @"";
            Assembly archive = Assembly.GetExecutingAssembly();
            string title = ((AssemblyTitleAttribute)Attribute.GetCustomAttribute(archive, typeof(AssemblyTitleAttribute))).Title;
            string extractPath = Path.GetFullPath(defaultExtractPath.Length == 0 ? "." : defaultExtractPath);
            Application.EnableVisualStyles();
#if SHOW_BEGIN_PROMPT
            if (MessageBox.Show(beginPromptText, title, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) != DialogResult.OK) return;
#endif
#if ALLOW_PATH_CHANGE
            using (FolderBrowserDialog dialog = new FolderBrowserDialog())
            {
                dialog.SelectedPath = extractPath;
                if (dialog.ShowDialog() != DialogResult.OK) return;
                extractPath = dialog.SelectedPath;
            }
#endif
            string[] names = archive.GetManifestResourceNames();
#if SHOW_EXTRACTION_PROGRESS
            Form progressForm = new Form();
            progressForm.Text = title;
            progressForm.ControlBox = false;
            progressForm.FormBorderStyle = FormBorderStyle.FixedDialog;
            progressForm.StartPosition = FormStartPosition.CenterScreen;
            progressForm.ClientSize = new Size(320, 50);
            ProgressBar progressBar = new ProgressBar();
            progressBar.SetBounds(12, 14, 296, 22);
            progressBar.Maximum = names.Length;
            progressForm.Controls.Add(progressBar);
            progressForm.Show();
            Application.DoEvents();
#endif
            Directory.CreateDirectory(extractPath);
            foreach (string name in names)
            {
                using (Stream source = archive.GetManifestResourceStream(name))
                using (GZipStream gzip = new GZipStream(source, CompressionMode.Decompress))
                using (FileStream target = File.Create(Path.Combine(extractPath, name.Substring(0, name.LastIndexOf(".gz")))))
                    gzip.CopyTo(target);
#if SHOW_EXTRACTION_PROGRESS
                progressBar.Value++;
                Application.DoEvents();
#endif
            }
#if SHOW_EXTRACTION_PROGRESS
            progressForm.Close();
#endif
            // The tasks run once every file is in place, so a started program finds the others.
            foreach (string name in names)
            {
                string file = Path.Combine(extractPath, name.Substring(0, name.LastIndexOf(".gz")));
                string task = name.Substring(name.LastIndexOf(".gz") + 3);
                if (task == "Execute")
                    Process.Start(file);
                else if (task == "Extract (ZIP)")
                    Type.GetType("System.IO.Compression.ZipFile, System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089", true)
                        .GetMethod("ExtractToDirectory", new Type[] { typeof(string), typeof(string) })
                        .Invoke(null, new object[] { file, extractPath });
            }
#if SHOW_FINISH_MESSAGE
            MessageBox.Show(finishMessageText, title, MessageBoxButtons.OK, MessageBoxIcon.Information);
#endif
        }
    }
}
