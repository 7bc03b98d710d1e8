using System.CodeDom.Compiler;
using System.Configuration;

namespace IOLDT_Uninstall.My
{
	[GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0")]
	internal sealed class MySettings : ApplicationSettingsBase
	{
		internal static MySettings Default { get; } = (MySettings)Synchronized(new MySettings());
	}
}
