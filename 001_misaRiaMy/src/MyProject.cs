// The program's start: MyProject.Application runs a window that shows the settings, and saves them on shutdown.
using System.Windows.Forms;
using Microsoft.VisualBasic.ApplicationServices;

namespace misaRia.My {
    internal static class MyProject {
        internal static MyApplication Application { get; } = new MyApplication();

        [System.STAThread]
        internal static void Main(string[] args) {
            Application.Run(args);
        }
    }

    internal sealed class MyApplication : WindowsFormsApplicationBase {
        internal MyApplication() {
            SaveMySettingsOnExit = true;
        }

        protected override void OnCreateMainForm() {
            MainForm = new Form { Text = "misaRia" };
            MainForm.Controls.Add(new PropertyGrid { Dock = DockStyle.Fill, SelectedObject = MySettings.Default });
        }
    }
}
