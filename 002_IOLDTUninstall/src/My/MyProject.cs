using System.CodeDom.Compiler;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace IOLDT_Uninstall.My
{
	[StandardModule]
	[HideModuleName]
	[GeneratedCode("MyTemplate", "11.0.0.0")]
	internal sealed class MyProject
	{
		internal static MyApplication Application { get; } = new MyApplication();

		internal static MyComputer Computer { get; } = new MyComputer();
	}
}
