' Stand-in for the Janus UI library (namespace Janus.Windows.UI): the enums its controls share.
' The tab control is in UI.Tab.vb and the docking panels in UI.Dock.vb.

Namespace Janus.Windows.UI

    ' In a module, so that BorderStyle and VisualStyle never hide the System.Windows.Forms or
    ' Janus.Windows.Common names in files that import this namespace.
    Public Module UIEnums
        Public Enum VisualStyle
            Office2007
            Office2010
        End Enum

        Public Enum BorderStyle
            [Default]
            None
        End Enum

        Public Enum InheritableBoolean
            [Default]
            [False]
        End Enum
    End Module

End Namespace
