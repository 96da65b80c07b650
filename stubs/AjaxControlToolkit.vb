' Stand-in for AjaxControlToolkit, which no registry here serves: its ToolkitScriptManager is a
' plain ScriptManager.
Namespace AjaxControlToolkit

    Public Class ToolkitScriptManager
        Inherits System.Web.UI.ScriptManager
    End Class

End Namespace
