/*
 * Runs an uninstall step. It reads Uninstall.xml beside the executable to find the path of a
 * settings file, then deletes Uninstall.xml. When that settings file marks a TCI installation, it
 * deletes a PID file and removes the tool's registry entries through clsRegistry. It then deletes
 * cached files and a Temp folder next to the settings file. Unless the UUID equals one fixed
 * value, it also deletes the Devices folder beside the executable.
 */
using System;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;

namespace IOLDT_Uninstall
{
    
    internal sealed class modMain
    {
        #region publicRoutines
        /// <summary>
        /// Returns 0 on completion, 1 when Uninstall.xml is missing, 2 when it has no iniFile
        /// attribute, and 3 when the file it names does not exist. Attributes are found by plain
        /// text search, not XML parsing.
        /// </summary>
        [STAThread]
        public static int Main(string[] args)
        {
            string UUID = "";
            string path = "";
            string file;
            string iniFile;

            file = My.MyProject.Application.Info.DirectoryPath + @"\Uninstall.xml";
            if (!My.MyProject.Computer.FileSystem.FileExists(file))
            {
                return 1;
            }


            iniFile = My.MyProject.Computer.FileSystem.ReadAllText(file);
            if (Strings.InStr(iniFile, @"iniFile=""") > 0)
            {
                // InStr gives the 1-based position of iniFile=", and adding its length of 9 makes
                // Mid start just after the opening quote; the next line cuts at the closing quote.
                path = Strings.Mid(iniFile, Strings.InStr(iniFile, @"iniFile=""") + 9);
                path = Strings.Mid(path, 1, Strings.InStr(path, @"""") - 1);
                // Only the &amp; entity is decoded; any other XML escape stays as written.
                path = path.Replace("&amp;", "&");
            }
            else
            {
                return 2;
            }

            // Deleted before the path is checked, so a rerun after a code-3 exit returns 1.
            My.MyProject.Computer.FileSystem.DeleteFile(file);

            if (!My.MyProject.Computer.FileSystem.FileExists(path))
            {
                return 3;
            }

            iniFile = My.MyProject.Computer.FileSystem.ReadAllText(path);

            if (Strings.InStr(iniFile, @"TCI_Installation=""True""") > 0)
            {
                string PIDFile = My.MyProject.Application.Info.DirectoryPath + @"\IO-Link Device Tool - PID.xml";

                if (My.MyProject.Computer.FileSystem.FileExists(PIDFile))
                {
                    // A failed delete is swallowed so the registry cleanup still runs.
                    try
                    {
                        My.MyProject.Computer.FileSystem.DeleteFile(PIDFile);
                    }
                    catch (Exception)
                    {
                        ProjectData.ClearProjectError();
                    }

                }

                if (Strings.InStr(iniFile, @"uuid=""{") > 0)
                {
                    // Offset 6 is one short of the 7-character marker, so the result starts at the
                    // opening brace. The next line keeps everything up to and including the
                    // closing brace, giving the "{...}" form that the registry keys use.
                    UUID = Strings.Mid(iniFile, Strings.InStr(iniFile, @"uuid=""{") + 6);
                    UUID = Strings.Mid(UUID, 1, Strings.InStr(UUID, @"}"));
                    UninstallRegistry(UUID);
                }
            }

            // Folder holding the settings file, without a trailing backslash.
            var settingsFolder = GetPath(path);
            var tempFolder = settingsFolder + @"\Temp";

            if (My.MyProject.Computer.FileSystem.FileExists(settingsFolder + @"\IO-Link Device Tool - ini.xml"))
            {
                My.MyProject.Computer.FileSystem.DeleteFile(settingsFolder + @"\IO-Link Device Tool - ini.xml");
            }

            if (My.MyProject.Computer.FileSystem.FileExists(settingsFolder + @"\Vendor_ID_Table.xml"))
            {
                My.MyProject.Computer.FileSystem.DeleteFile(settingsFolder + @"\Vendor_ID_Table.xml");
            }

            if (My.MyProject.Computer.FileSystem.FileExists(settingsFolder + @"\Devices\DeviceGUICatalog.xml"))
            {
                My.MyProject.Computer.FileSystem.DeleteFile(settingsFolder + @"\Devices\DeviceGUICatalog.xml");
            }
            if (My.MyProject.Computer.FileSystem.DirectoryExists(tempFolder))
            {
                My.MyProject.Computer.FileSystem.DeleteDirectory(tempFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents);
            }

            // When no TCI installation was found, UUID is still empty, so the Devices folder is
            // deleted in that case too.
            if ((string.Compare(UUID, @"{702EEA36-DE14-4433-B927-15D4523656ED}", false) != 0) & (My.MyProject.Computer.FileSystem.DirectoryExists(My.MyProject.Application.Info.DirectoryPath + @"\Devices")))
            {
                My.MyProject.Computer.FileSystem.DeleteDirectory(My.MyProject.Application.Info.DirectoryPath + @"\Devices", Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents);
            }

            return 0;
            
        }

        /// <summary>
        /// Drops characters from the end until the last one is a backslash, then drops that
        /// backslash too: "C:\a\b.xml" becomes "C:\a". Null gives an empty string.
        /// </summary>
        private static string GetPath(string fileName)
        {
            if ((fileName == null))
            {
                return "";
            }

            while ((string.Compare(Strings.Right(fileName, 1), @"\", false) != 0))
            {
                fileName = Strings.Left(fileName, Strings.Len(fileName) - 1);
            }
            
            return Strings.Left(fileName, Strings.Len(fileName) - 1);
        }

        /// <summary>
        /// Returns the text after the last backslash, so "A\B\{G}" gives "{G}". With no backslash
        /// Pos ends at 0 and Mid starts at 1, returning the whole string.
        /// </summary>
        public static string GetFile(string FileWithPath)
        {
            int Pos;
            Pos = Strings.Len(FileWithPath);
            for (; Pos >= 1; Pos += -1)
            {
                if ((string.Compare(Strings.Mid(FileWithPath, Pos, 1), @"\", false) == 0))
                {
                    break;
                }
            }

            return Strings.Mid(FileWithPath, Pos + 1);
        }
        #endregion

        #region privateMethods

        /// <summary>
        /// Reads the registry state for UUID first, then deletes the tool entry and each device
        /// entry found. When MyTool_set is true, DeleteToolEntry already removes the device
        /// entries, and the later DeleteDeviceEntry calls find nothing left to delete.
        /// </summary>
        private static void UninstallRegistry(string UUID)
        {
            var objRegistry = new clsRegistry();
            clsRegistry.clsRegistryContent RegConts = objRegistry.GetRegistryContent(UUID);

            if (RegConts.MyTool_set)
            {
                objRegistry.DeleteToolEntry(UUID);
            }

            foreach (var vPD in RegConts.PN_Devices)
            {
                objRegistry.DeleteDeviceEntry(UUID, clsRegistry.eDeviceType.PN, vPD);
            }

            foreach (var vPD in RegConts.DP_Devices)
            {   
                objRegistry.DeleteDeviceEntry(UUID, clsRegistry.eDeviceType.DP, vPD);
            }
        }

        /// <summary>
        /// Starts EXE with Arg through the shell, waits for it to end and returns its exit code. A
        /// result of -1 means the process could not be started; the process object is closed on
        /// both paths.
        /// </summary>
        public static int CallEXE(string EXE, string Arg)
        {
            var objProc = new System.Diagnostics.Process();
            objProc.StartInfo.FileName = EXE;
            objProc.StartInfo.Arguments = Arg;
            objProc.StartInfo.UseShellExecute = true;
            objProc.StartInfo.CreateNoWindow = true;
            try
            {
                objProc.Start();
            }
            catch (Exception)
            {
                objProc.Close();
                ProjectData.ClearProjectError();
                return -1;
            }

            // Blocks with no timeout until the process exits.
            objProc.WaitForExit();
            int RetVal = objProc.ExitCode;
            objProc.Close();

            return RetVal;
        }

        #endregion
    }
}
