// The program's start: MyProject.Application runs a window that shows the settings, and saves them on shutdown.
using System.Configuration;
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

        protected override void OnShutdown() {
            // Mono saves a setting that still holds its default value as empty, and reads an empty string back:
            // setting each value to itself makes it save the value.
            foreach (SettingsPropertyValue value in MySettings.Default.PropertyValues) {
                value.PropertyValue = value.PropertyValue;
            }
            base.OnShutdown();
        }
    }
}
