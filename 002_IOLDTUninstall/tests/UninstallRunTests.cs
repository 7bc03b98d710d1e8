/*
 * Starts the built program under Mono as a separate process, the way the installer does, and
 * checks its exit code and what it leaves behind. Each test gets a fresh root with an "app"
 * folder, which holds the copied exe and the Uninstall.xml hand-off, and a data folder, which
 * holds settings.xml and the files to clean up. The child is pointed at the same registry folder
 * as RegistryFolder, so a test can seed entries with clsRegistry before the run and read them back
 * after it. Dispose deletes the whole root.
 */
using System;
using System.Diagnostics;
using System.IO;
using Xunit;

namespace IOLDT_Uninstall.Tests
{
    /// <summary>Runs the built program with Mono as the installer starts it, in a folder of its own.</summary>
    public class UninstallRunTests : IDisposable
    {
        const string Tool = "{33333333-aaaa-4bbb-8ccc-000000000003}";
        /// <summary>
        /// A GUID in the name gives each test instance a root of its own.
        /// </summary>
        readonly string root = Path.Combine(Path.GetTempPath(), "ioldt-un-" + Guid.NewGuid().ToString("N"));
        readonly string app;
        readonly string data;

        public UninstallRunTests()
        {
            RegistryFolder.Clear();
            app = Directory.CreateDirectory(Path.Combine(root, "app")).FullName;
            // The "&" in the folder name makes the hand-off XML carry an escaped ampersand, which
            // the program has to decode to find settings.xml.
            data = Directory.CreateDirectory(Path.Combine(root, "a&b")).FullName;
            // The assembly that holds clsRegistry is copied under the name the installer runs.
            File.Copy(typeof(clsRegistry).Assembly.Location, Path.Combine(app, "IOLDTUninstall.exe"));
            Directory.CreateDirectory(Path.Combine(app, "Devices"));
            Directory.CreateDirectory(Path.Combine(data, "Temp"));
            Directory.CreateDirectory(Path.Combine(data, "Devices"));
            // keep.xml is the one file outside this set, and it must survive a successful run.
            foreach (var f in new[] { "IO-Link Device Tool - ini.xml", "Vendor_ID_Table.xml", "Devices/DeviceGUICatalog.xml", "Temp/x.txt", "keep.xml" })
            {
                File.WriteAllText(Path.Combine(data, f), "");
            }
        }

        public void Dispose() => Directory.Delete(root, true);

        void HandOff(string settings)
        {
            // The path is written with backslashes, as on Windows, and MONO_IOMAP=all lets Mono
            // resolve them. "&" becomes "&amp;" so the attribute is valid XML.
            var ini = Path.Combine(data, "settings.xml").Replace('/', '\\').Replace("&", "&amp;");
            File.WriteAllText(Path.Combine(app, "Uninstall.xml"), "<Uninstall iniFile=\"" + ini + "\" />");
            // Passing null writes the hand-off without any settings file, which produces exit code
            // 3.
            if (settings != null)
            {
                File.WriteAllText(Path.Combine(data, "settings.xml"), settings);
            }
        }

        int Run()
        {
            // UseShellExecute has to be false for EnvironmentVariables to take effect.
            var psi = new ProcessStartInfo("mono", "\"" + Path.Combine(app, "IOLDTUninstall.exe") + "\"") { UseShellExecute = false };
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            psi.EnvironmentVariables["MONO_REGISTRY_PATH"] = RegistryFolder.Path;
            using (var p = Process.Start(psi))
            {
                p.WaitForExit();
                return p.ExitCode;
            }
        }

        [Fact]
        public void CleansUpTheFilesAndAnswers0()
        {
            HandOff("<Settings TCI_Installation=\"False\" />");
            Assert.Equal(0, Run());
            // After a clean run only keep.xml and settings.xml are left as files in the data
            // folder, and Devices is its only subfolder, while Temp is gone.
            var left = Array.ConvertAll(Directory.GetFiles(data), Path.GetFileName);
            Array.Sort(left);
            Assert.Equal(new[] { "keep.xml", "settings.xml" }, left);
            Assert.Equal(new[] { "Devices" }, Array.ConvertAll(Directory.GetDirectories(data), Path.GetFileName));
            Assert.False(Directory.Exists(Path.Combine(app, "Devices")));
            Assert.False(File.Exists(Path.Combine(app, "Uninstall.xml")));
        }

        [Fact]
        public void Answers1WithoutHandOff()
        {
            // With no Uninstall.xml the program answers 1 and deletes nothing.
            Assert.Equal(1, Run());
            Assert.True(File.Exists(Path.Combine(data, "Vendor_ID_Table.xml")));
        }

        [Fact]
        public void Answers2WithoutIniFile()
        {
            // A hand-off without iniFile gives 2, and the hand-off file is kept.
            File.WriteAllText(Path.Combine(app, "Uninstall.xml"), "<Uninstall />");
            Assert.Equal(2, Run());
            Assert.True(File.Exists(Path.Combine(app, "Uninstall.xml")));
        }

        [Fact]
        public void Answers3WithoutSettingsFileAndDropsTheHandOff()
        {
            HandOff(null);
            // A missing settings file gives 3. The hand-off is removed, but the data files are
            // not.
            Assert.Equal(3, Run());
            Assert.False(File.Exists(Path.Combine(app, "Uninstall.xml")));
            Assert.True(File.Exists(Path.Combine(data, "Vendor_ID_Table.xml")));
        }

        [Fact]
        public void KeepsDevicesForItsOwnTool()
        {
            HandOff("<Settings TCI_Installation=\"True\" uuid=\"{702EEA36-DE14-4433-B927-15D4523656ED}\" />");
            Assert.Equal(0, Run());
            Assert.True(Directory.Exists(Path.Combine(app, "Devices")));
            Assert.False(Directory.Exists(Path.Combine(data, "Temp")));
        }

        [Fact]
        public void TciInstallationRemovesPidFileAndRegistryEntries()
        {
            var reg = new clsRegistry();
            reg.CreateToolEntry(Tool, "pid.xml", "tool.exe");
            // A second tool keeps the tree, so Tools_set stays true while Tool's own entries go.
            reg.CreateToolEntry("{44444444-aaaa-4bbb-8ccc-000000000004}", "pid.xml", "other.exe");
            reg.CreateDeviceEntry(Tool, clsRegistry.eDeviceType.PN, "310");
            reg.CreateDeviceEntry(Tool, clsRegistry.eDeviceType.DP, "311");
            File.WriteAllText(Path.Combine(app, "IO-Link Device Tool - PID.xml"), "");
            HandOff("<Settings TCI_Installation=\"True\" uuid=\"" + Tool + "\" />");

            Assert.Equal(0, Run());
            Assert.False(File.Exists(Path.Combine(app, "IO-Link Device Tool - PID.xml")));
            var c = reg.GetRegistryContent(Tool);
            Assert.True(c.Tools_set);
            Assert.False(c.MyTool_set);
            Assert.False(c.PN_set);
            Assert.False(c.DP_set);
        }

        [Fact]
        public void CallExeReturnsTheExitCodeOrMinus1()
        {
            // The shell's exit status comes back unchanged, and a program that does not exist
            // gives -1.
            Assert.Equal(7, modMain.CallEXE("/bin/sh", "-c \"exit 7\""));
            Assert.Equal(-1, modMain.CallEXE(Path.Combine(root, "missing.exe"), ""));
        }
    }
}
