using System;
using System.IO;
using Microsoft.Win32;
using Xunit;

// The registry tests and the runs of the program share one registry folder, so none run in parallel.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace IOLDT_Uninstall.Tests
{
    /// <summary>Points Mono's LocalMachine hive at a folder of the tests' own, and empties it.</summary>
    static class RegistryFolder
    {
        public static readonly string Path;

        static RegistryFolder()
        {
            Path = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ioldt-reg-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path);
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path);
        }

        public static void Clear()
        {
            using (var sw = Registry.LocalMachine.CreateSubKey("Software"))
            {
                sw.DeleteSubKeyTree("PROFIBUS International", false);
            }
        }
    }
}
