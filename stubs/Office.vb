' Stand-in for Office's shared library (Microsoft.Office.Core): the ribbon interfaces and the
' task pane dock positions that the add-in uses. Office itself is not here; WordHost plays its part.
Namespace Microsoft.Office.Core

    Public Interface IRibbonExtensibility
        Function GetCustomUI(ribbonID As String) As String
    End Interface

    Public Interface IRibbonUI
        Sub InvalidateControl(controlID As String)
    End Interface

    Public Interface IRibbonControl
        ReadOnly Property Id As String
    End Interface

    Public Enum MsoCTPDockPosition
        msoCTPDockPositionLeft = 0
        msoCTPDockPositionTop = 1
        msoCTPDockPositionRight = 2
        msoCTPDockPositionBottom = 3
        msoCTPDockPositionFloating = 4
    End Enum

End Namespace
