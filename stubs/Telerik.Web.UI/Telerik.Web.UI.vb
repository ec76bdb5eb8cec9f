' Stand-in for the commercial Telerik.Web.UI control library, which no registry serves: only the
' members that the setup-complete page calls, handing the work on to ASP.NET's own controls.

''' <summary>Renders the children parsed into it.</summary>
Public Class RadCodeBlock
    Inherits Control
End Class

Public Class RadStyleSheetManager
    Inherits Control
End Class

''' <summary>ASP.NET's ScriptManager, which emits the AJAX client framework that calls pageLoad.</summary>
Public Class RadScriptManager
    Inherits ScriptManager
End Class

Public Class RadAjaxManager
    Inherits WebControl

    Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection
End Class

Public Class AjaxSettingsCollection
    Inherits Collection(Of AjaxSetting)
End Class

Public Class AjaxSetting
    Public Property AjaxControlID As String
    Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
End Class

Public Class AjaxUpdatedControlsCollection
    Inherits Collection(Of AjaxUpdatedControl)
End Class

Public Class AjaxUpdatedControl
    Public Property ControlID As String
    Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
End Class

''' <summary>A panel rendered as a div.</summary>
Public Class RadAjaxPanel
    Inherits Panel
End Class
