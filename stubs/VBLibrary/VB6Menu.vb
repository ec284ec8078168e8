' Stand-in for the VB6 migration run-time's menus: VB6Menu (a VB6 menu item over ToolStripMenuItem) and VB6MainMenu (the form's menu bar, a MenuStrip).
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6Menu
        Inherits ToolStripMenuItem

        ' The VB6 caption is the item's text.
        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property HelpContextID As Integer

    End Class

    Public Class VB6MainMenu
        Inherits MenuStrip
    End Class

End Namespace
