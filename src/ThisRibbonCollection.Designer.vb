Option Strict On
Option Explicit On

<System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")>
Friend NotInheritable Class ThisRibbonCollection
	Inherits Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

	Friend Sub New(ByVal factory As Microsoft.Office.Tools.Ribbon.RibbonFactory)
		MyBase.New(factory)
	End Sub
End Class
