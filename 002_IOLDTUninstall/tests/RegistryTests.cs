/*
 * Tests clsRegistry against the tests' own registry folder. Each test starts from an emptied
 * "PROFIBUS International" tree that holds one tool entry for Tool. It then adds and deletes
 * device and tool entries and reads the result back through GetRegistryContent. xUnit makes a new
 * instance for every test, so the constructor runs before each one.
 */
using Xunit;

namespace IOLDT_Uninstall.Tests
{
    public class RegistryTests
    {
        /// <summary>
        /// Two tool ids let each test check that changes to one tool's entries leave the other's
        /// alone.
        /// </summary>
        const string Tool = "{11111111-aaaa-4bbb-8ccc-000000000001}";
        const string Other = "{22222222-aaaa-4bbb-8ccc-000000000002}";
        readonly clsRegistry reg = new clsRegistry();

        public RegistryTests()
        {
            // Clearing has to come before CreateToolEntry, or entries left by an earlier test or
            // program run would show up in this test's reads.
            RegistryFolder.Clear();
            reg.CreateToolEntry(Tool, "pid.xml", "tool.exe");
        }

        [Fact]
        public void InstallerEntriesAreReadBack()
        {
            reg.CreateDeviceEntry(Tool, clsRegistry.eDeviceType.PN, "310");
            reg.CreateDeviceEntry(Tool, clsRegistry.eDeviceType.DP, "311");
            reg.CreateDeviceEntry(Other, clsRegistry.eDeviceType.DP, "312");

            var c = reg.GetRegistryContent(Tool);
            Assert.True(c.MyTool_set);
            Assert.Equal("pid.xml", c.PID);
            Assert.Equal("tool.exe", c.EXE);
            Assert.Equal(new[] { "310" }, c.PN_Devices);
            Assert.Equal(new[] { "311" }, c.DP_Devices);
            // Other was given a device entry but never CreateToolEntry, so its own tool flag stays
            // false.
            Assert.False(reg.GetRegistryContent(Other).MyTool_set);
        }

        [Fact]
        public void VendorGoesOnlyWithItsLastDeviceAndFolderWithItsLastVendor()
        {
            // "310" is registered under PN for both tools, so deleting it for Tool must not remove
            // Other's entry.
            reg.CreateDeviceEntry(Tool, clsRegistry.eDeviceType.PN, "310");
            reg.CreateDeviceEntry(Other, clsRegistry.eDeviceType.PN, "310");
            reg.CreateDeviceEntry(Tool, clsRegistry.eDeviceType.PN, "320");

            reg.DeleteDeviceEntry(Tool, clsRegistry.eDeviceType.PN, "310");
            Assert.Equal(new[] { "310" }, reg.GetRegistryContent(Other).PN_Devices);
            Assert.Equal(new[] { "320" }, reg.GetRegistryContent(Tool).PN_Devices);

            reg.DeleteDeviceEntry(Tool, clsRegistry.eDeviceType.PN, "320");
            // PN_set stays true while Other still has its "310". It turns false only once the last
            // PN entry of any tool is gone.
            Assert.True(reg.GetRegistryContent(Tool).PN_set);
            reg.DeleteDeviceEntry(Other, clsRegistry.eDeviceType.PN, "310");
            Assert.False(reg.GetRegistryContent(Tool).PN_set);
        }

        [Fact]
        public void TreeGoesWithTheOnlyTool()
        {
            reg.CreateDeviceEntry(Tool, clsRegistry.eDeviceType.DP, "311");
            // Tool is the only tool here, so deleting it is expected to take the whole tree with
            // it, and PI_set reads false.
            reg.DeleteToolEntry(Tool);
            Assert.False(reg.GetRegistryContent(Tool).PI_set);
        }

        [Fact]
        public void MissingTreeEndsCleanly()
        {
            // Clearing drops the tree, and with it the entry made in the constructor.
            // DeleteToolEntry must still report success when there is nothing to delete.
            RegistryFolder.Clear();
            Assert.True(reg.DeleteToolEntry(Tool));
        }

        [Fact]
        public void TreeStaysWithTwoTools()
        {
            // With a second tool present, deleting Tool removes only Tool's own entry and its DP
            // device, and Other's EXE survives.
            reg.CreateToolEntry(Other, "other.xml", "other.exe");
            reg.CreateDeviceEntry(Tool, clsRegistry.eDeviceType.DP, "311");
            reg.DeleteToolEntry(Tool);

            var c = reg.GetRegistryContent(Tool);
            Assert.False(c.MyTool_set);
            Assert.False(c.DP_set);
            Assert.Equal("other.exe", reg.GetRegistryContent(Other).EXE);
        }
    }
}
