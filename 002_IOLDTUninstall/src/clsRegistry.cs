/*
 * Keeps a small registry tree under HKEY_LOCAL_MACHINE\Software consistent. The tree has a root
 * key with a TCI key beneath it. The Tools key holds one subkey per tool GUID, each with the
 * values PID-File and AppPath. The PN-Devices and DP-Devices keys hold vendor-id subkeys, each
 * listing tool GUIDs as empty child keys. GetRegistryContent only reads, reporting which levels
 * exist and under which vendor ids a GUID appears. The Create methods add each missing level from
 * the top down, and the Delete methods remove a GUID and then prune parents left empty.
 * DeleteToolEntry runs DeleteDeviceEntry for every vendor id before it removes the tool key.
 */
using System;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.Win32;

namespace IOLDT_Uninstall
{
    
    /// <summary>
    /// Holds no state; every method works on absolute HKEY_LOCAL_MACHINE paths, so any instance
    /// behaves the same.
    /// </summary>
    public class clsRegistry
    {
        #region public classes

        /// <summary>
        /// Snapshot filled by GetRegistryContent: the *_set flags record which keys were found, the
        /// strings hold the tool's stored values, and the arrays hold vendor ids whose key contains
        /// the requested GUID.
        /// </summary>
        public class clsRegistryContent
        {
            /// <summary>
            /// Set in nesting order, so TCI_set implies PI_set and Tools_set implies TCI_set.
            /// </summary>
            public bool PI_set;
            public bool TCI_set;
            public bool Tools_set;
            
            /// <summary>
            /// True only when the Tools key has a subkey named after the requested GUID; EXE and
            /// PID are filled only in that case.
            /// </summary>
            public bool MyTool_set;
            
            public bool PN_set;
            public bool DP_set;
            
            /// <summary>
            /// Copied from the AppPath and PID-File values of the tool key; they stay empty when
            /// that key is missing.
            /// </summary>
            public string EXE;
            public string PID;
            
            /// <summary>
            /// Vendor-id key names, one per vendor whose key has a child named after the GUID;
            /// empty when nothing matches or the device folder is missing.
            /// </summary>
            public string[] PN_Devices;
            public string[] DP_Devices;

            /// <summary>
            /// Starts with every flag false, empty strings and zero-length arrays, so callers can
            /// loop over the arrays and read the strings without null checks even when nothing was
            /// found.
            /// </summary>
            public clsRegistryContent()
            {
                this.PI_set = false;
                this.TCI_set = false;
                this.Tools_set = false;
                this.MyTool_set = false;
                this.PN_set = false;
                this.DP_set = false;
                this.EXE = "";
                this.PID = "";
                this.PN_Devices = new string[0];
                this.DP_Devices = new string[0];
            }

        }
        #endregion

        #region public types
        /// <summary>
        /// Selects the device folder a device method works on: PN means PN-Devices and DP means
        /// DP-Devices.
        /// </summary>
        public enum eDeviceType
        {
            PN =0,
            DP =1
        }
        #endregion

        #region public methods

        /// <summary>
        /// Walks the tree from the top down and stops descending at the first missing level. The
        /// two device folders are scanned whenever the TCI key exists, even if Tools or the tool
        /// key is absent.
        /// </summary>
        public clsRegistryContent GetRegistryContent(string GUID)
        {
            clsRegistryContent RetVal = new clsRegistryContent();
            RegistryKey rk = null;

            // Opened read-only; a missing key yields null rather than an exception, which the
            // IsNothing checks rely on.
            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International",false);
            if (!Information.IsNothing(rk))
            {
                RetVal.PI_set = true;
                rk.Close();
                rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI", false);
                if (!Information.IsNothing(rk))
                {
                    RetVal.TCI_set = true;
                    rk.Close();
                    rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\Tools", false);
                    if (!Information.IsNothing(rk))
                    {
                        RetVal.Tools_set = true;
                        rk.Close();
                        // The GUID is appended as given, so it must match the key name including
                        // any braces.
                        rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\Tools\\" + GUID, false);
                        if (!Information.IsNothing(rk))
                        {
                            RetVal.MyTool_set = true;
                            RetVal.PID = rk.GetValue("PID-File").ToString();
                            RetVal.EXE = rk.GetValue("AppPath").ToString();
                            rk.Close();
                        }
                    }

                    // Checked independently of the Tools branch above; by this point every key
                    // opened earlier has been closed or was never opened, so reassigning rk loses
                    // no handle.
                    rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\PN-Devices", false);
                    if (!Information.IsNothing(rk))
                    {
                        RetVal.PN_set = true;
                        string[] DevSubKeys = rk.GetSubKeyNames();
                        foreach (var vpId in DevSubKeys)
                        {
                            // Each vendor key is reopened by its full path because the enumerated
                            // names are relative to rk.
                            RegistryKey innerrk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\PN-Devices\\" + vpId, false);
                            string[] InnerSubKeys = innerrk.GetSubKeyNames();
                            foreach (var vInnerSub in InnerSubKeys)
                            {
                                RegistryKey innerrk2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\PN-Devices\\" + vpId + "\\" + vInnerSub, false);
                                // RegistryKey.Name is the full path starting with the hive name,
                                // and GetFile keeps only the text after the last backslash, so
                                // "HKEY_LOCAL_MACHINE\Software\...\V1\{G}" yields "{G}". That leaf
                                // is then compared case-sensitively with GUID.
                                if ((string.Compare(modMain.GetFile(innerrk2.Name), GUID, false) == 0))
                                {
                                    // The array grows by one per match, so its length equals the
                                    // match count. Sibling key names are unique regardless of
                                    // case, so each vendor is added at most once, in the order
                                    // GetSubKeyNames returns them.
                                    Array.Resize(ref RetVal.PN_Devices, RetVal.PN_Devices.Length + 1);
                                    RetVal.PN_Devices[RetVal.PN_Devices.Length - 1] = vpId;
                                }
                                innerrk2.Close();
                            }
                            innerrk.Close();
                        }
                        rk.Close();
                    }
                    // Same scan as for PN-Devices, filling DP_set and DP_Devices instead.
                    rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\DP-Devices", false);
                    if (!Information.IsNothing(rk))
                    {
                        RetVal.DP_set = true;
                        string[] DevSubKeys = rk.GetSubKeyNames();
                        foreach (var vpId in DevSubKeys)
                        {
                            RegistryKey innerrk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\DP-Devices\\" + vpId, false);
                            string[] InnerSubKeys = innerrk.GetSubKeyNames();
                            foreach (var vInnerSub in InnerSubKeys)
                            {
                                RegistryKey innerrk2 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\DP-Devices\\" + vpId + "\\" + vInnerSub, false);
                                if ((string.Compare(modMain.GetFile(innerrk2.Name), GUID, false) == 0))
                                {
                                    Array.Resize(ref RetVal.DP_Devices, RetVal.DP_Devices.Length + 1);
                                    RetVal.DP_Devices[RetVal.DP_Devices.Length - 1] = vpId;
                                }
                                innerrk2.Close();
                            }
                            innerrk.Close();
                        }
                        rk.Close();
                    }
                }
            }
                

            return RetVal;

        }

        /// <summary>
        /// Makes sure the path folder\id\GUID exists below TCI, creating each missing level in turn
        /// and leaving existing keys untouched, so repeating the call changes nothing. The TCI key
        /// must already exist, because its handle is used without a null check.
        /// </summary>
        public bool CreateDeviceEntry(string GUID, eDeviceType DeviceType, string id)
        {
            string folder = "";
            switch (DeviceType)
            {
                case eDeviceType.PN:
                    folder = "PN-Devices";
                    break;
                case eDeviceType.DP:
                    folder = "DP-Devices";
                    break;
            }

            // Test TCI-Folder
            RegistryKey rk;
            // Opened only to test whether the key exists; the handle is closed at once, and the
            // parent is reopened to create the child.
            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\" + folder, true);
            if (Information.IsNothing(rk))
            {
                RegistryKey rkTop = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI", true);
                // CreateSubKey returns an open handle, which is closed immediately because only
                // the key's existence matters.
                rkTop.CreateSubKey(folder).Close();
                rkTop.Close();
            }
            else
            {
                rk.Close();
            }

            // Test VPID Folder
            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\" + folder + "\\" + id, true);
            if (Information.IsNothing(rk))
            {
                RegistryKey rkTop = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\" + folder, true);
                rkTop.CreateSubKey(id).Close();
                rkTop.Close();
            }
            else
            {
                rk.Close();
            }

            // Test Tool Folder
            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\" + folder + "\\" + id + "\\" + GUID, true);
            // Last level: an empty key named after the GUID records that this tool is listed under
            // the vendor id.
            if (Information.IsNothing(rk))
            {
                RegistryKey rkTop = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\" + folder + "\\" + id, true);
                rkTop.CreateSubKey(GUID).Close();
                rkTop.Close();
            }
            else
            {
                rk.Close();
            }

        return true;
        }

        /// <summary>
        /// Removes the GUID key under folder\id, then the vendor key if the GUID was its only
        /// child, then the device folder if that vendor was its only child. Nothing changes when
        /// the folder, vendor or GUID is absent.
        /// </summary>
        public bool DeleteDeviceEntry(string GUID, eDeviceType DeviceType, string id)
        { 
            string folder = "";
            switch (DeviceType)
            {
                case eDeviceType.PN:
                    folder = "PN-Devices";
                    break;
                case eDeviceType.DP:
                    folder = "DP-Devices";
                    break;
            }

            // Test TCI-Folder
            RegistryKey rk;
            
            // Vendor names are captured before any deletion; their count later decides whether the
            // folder has become empty.
            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\" + folder, true);
            if (!Information.IsNothing(rk))
            {
                string[] VendorSubKeys = rk.GetSubKeyNames();
                bool TopDeleted = false;

                foreach (var vpId in VendorSubKeys)
                {
                    // Vendor ids match case-sensitively, and the break below ends the loop after
                    // the first matching vendor.
                    if ((string.Compare(vpId, id, false) == 0))
                    {
                        // Vendor is the right ID
                        RegistryKey rkVendor;
                        rkVendor = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\" + folder + "\\" + vpId, true);
                        string[] DeviceSubKeys = rkVendor.GetSubKeyNames();
                        bool SubDeleted = false;

                        foreach (var vDeviceId in DeviceSubKeys)
                        {
                            // Only the GUID's own key is removed, with the non-recursive
                            // DeleteSubKey; GUID keys are created empty.
                            if ((string.Compare(vDeviceId, GUID, false) == 0))
                            {
                                // This is our device
                                rkVendor.DeleteSubKey(vDeviceId);
                                SubDeleted = true;
                                break;
                            }
                        }

                        rkVendor.Close();
                        
                        // The snapshot length is the child count before deletion, so a length of 1
                        // means the vendor key is now empty. A vendor holding {A} and {B} keeps
                        // its key when {A} is removed.
                        if (SubDeleted & DeviceSubKeys.Length == 1)
                        {
                            // Last device has been deleted
                            rk.DeleteSubKey(vpId);
                            TopDeleted = true;
                        }
                        break;
                    }
                }

                rk.Close();

                // Same rule one level up: the folder is removed only when the single vendor it
                // held was just deleted.
                if (TopDeleted & VendorSubKeys.Length == 1)
                {
                    // Even last Vendor was deleted
                    RegistryKey rkTop = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI", true);
                    rkTop.DeleteSubKey(folder);
                    rkTop.Close();
                }
            }

            return true;
        }

        /// <summary>
        /// Creates the root, TCI, Tools and Tools\GUID keys in order where missing, then writes PID
        /// to PID-File and EXE to AppPath. On an existing tool key these two values are
        /// overwritten. Opening HKEY_LOCAL_MACHINE keys for writing requires administrative rights.
        /// </summary>
        public bool CreateToolEntry(string GUID, string PID, string EXE)
        {
            RegistryKey rk;

            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International", true);
            if (Information.IsNothing(rk))
            {
                rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", true);
                rk.CreateSubKey("PROFIBUS International").Close();
                rk.Close();
            }
            else
            {
                rk.Close();
            }

            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI", true);
            if (Information.IsNothing(rk))
            {
                rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International", true);
                rk.CreateSubKey("TCI").Close();
                rk.Close();
            }
            else
            {
                rk.Close();
            }

            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\Tools", true);
            if (Information.IsNothing(rk))
            {
                rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI", true);
                rk.CreateSubKey("Tools").Close();
                rk.Close();
            }
            else
            {
                rk.Close();
            }

            // A new tool key is created through its parent and then reopened writable; both
            // branches end by writing the same two values.
            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\Tools\\" + GUID, true);
            if (Information.IsNothing(rk))
            {
                rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\Tools", true);
                rk.CreateSubKey(GUID).Close();
                rk.Close();
                
                rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\Tools\\" + GUID, true);
                rk.SetValue("PID-File", PID);
                rk.SetValue("AppPath", EXE);
                rk.Close();
            }
            else
            {
                rk.SetValue("PID-File", PID);
                rk.SetValue("AppPath", EXE);
                rk.Close();
            }

            return true;
        }

        /// <summary>
        /// First clears the GUID's device entries under every vendor in both device folders, then
        /// deletes its Tools subkey. If Tools is missing, or the GUID was the only tool, the whole
        /// root key below Software is removed with its subtree.
        /// </summary>
        public bool DeleteToolEntry(string GUID)
        {
            RegistryKey rk;
            RegistryKey rkTop;

            // Every vendor id is passed to DeleteDeviceEntry, which leaves vendors without the
            // GUID unchanged; the handle opened here stays open during those calls.
            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\PN-Devices", true);
            if (!Information.IsNothing(rk))
            {
                string[] subkeys = rk.GetSubKeyNames();

                foreach (var vSubKeys in subkeys)
                {
                    this.DeleteDeviceEntry(GUID, eDeviceType.PN, vSubKeys);
                }
                rk.Close();
            }

            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\DP-Devices", true);
            if (!Information.IsNothing(rk))
            {
                string[] subkeys = rk.GetSubKeyNames();

                foreach (var vSubKeys in subkeys)
                {
                    this.DeleteDeviceEntry(GUID, eDeviceType.DP, vSubKeys);
                }
                rk.Close();
            }

            // Subkeys stays zero-length when Tools is missing; that path reaches the root removal
            // through ToolsMissing instead.
            rk = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\PROFIBUS International\\TCI\\Tools", true);
            bool ToolDeleted = false;
            bool ToolsMissing = false;
            string[] Subkeys = new string[0];

            if (!Information.IsNothing(rk))
            {
                Subkeys = rk.GetSubKeyNames();
                foreach (var vSubKeys in Subkeys)
                {
                    if ((string.Compare(vSubKeys, GUID, false) == 0))
                    {
                        rk.DeleteSubKey(GUID);
                        ToolDeleted = true;
                    }
                }
                rk.Close();
            }
            else
            {
                ToolsMissing = true;
            }

            // A length of 1 means the deleted GUID was the only tool, leaving Tools empty.
            if ((ToolsMissing) | (ToolDeleted && Subkeys.Length == 1))
            {
                rkTop = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", true);
                // Recursive delete with throwOnMissingSubKey false, so an already missing root key
                // raises no error; any device folders still under it are removed as well.
                rkTop.DeleteSubKeyTree("PROFIBUS International", false);
                rkTop.Close();
            }

            return true;
        }

        #endregion

    }
}
