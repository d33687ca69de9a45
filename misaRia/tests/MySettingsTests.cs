using System;
using System.Windows.Forms;
using misaRia.My;
using Xunit;

public class MySettingsTests {
    [Fact]
    public void ChangedSettingsAreSavedWhenTheApplicationShutsDown() {
        try {
            MySettings.Default.HTTPPort = 8080;
            MySettings.Default.Measure = "feet";
            EventHandler close = null;
            close = (sender, e) => {
                Application.Idle -= close;
                Application.OpenForms[0].Close();
            };
            Application.Idle += close;
            MyProject.Application.Run(new string[0]);

            MySettings.Default.Reload();
            Assert.Equal(8080, MySettings.Default.HTTPPort);
            Assert.Equal("feet", MySettings.Default.Measure);
            Assert.Equal("0", MySettings.Default.ApplicationVersion);
        } finally {
            MySettings.Default.Reset();
        }
    }
}
