' Stand-in for the Office and VSTO runtime that an Excel add-in is built on, with only the
' members that the add-in calls and what the host needs to start it.
Namespace Microsoft.Office.Core

    Public Enum MsoCTPDockPosition
        msoCTPDockPositionRight = 2
        msoCTPDockPositionFloating = 4
    End Enum

End Namespace

Namespace Microsoft.Office.Tools

    Public MustInherit Class AddInBase
        Public Application As Global.Microsoft.Office.Interop.Excel.Application
        Public ReadOnly Property CustomTaskPanes As New CustomTaskPaneCollection
        Public Event Startup As EventHandler

        ' What Excel does when it loads the add-in.
        Friend Sub Start(application As Global.Microsoft.Office.Interop.Excel.Application)
            Me.Application = application
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub
    End Class

    ' Holds every pane added, hidden or not, until it is removed.
    Public Class CustomTaskPaneCollection
        Private ReadOnly panes As New List(Of CustomTaskPane)

        Public Function Add(control As UserControl, title As String) As CustomTaskPane
            panes.Add(New CustomTaskPane(control, title))
            Return panes.Last()
        End Function

        ' Takes the pane out and disposes it with its control.
        Public Sub Remove(pane As CustomTaskPane)
            panes.Remove(pane)
            pane.window.Dispose()
        End Sub
    End Class

    ' Shows its control in a window of its own, titled and sized as the pane, while Visible.
    Public Class CustomTaskPane
        Friend ReadOnly window As New Form
        Public ReadOnly Property Control As UserControl
        Public Property DockPosition As Global.Microsoft.Office.Core.MsoCTPDockPosition
        Public Property Width As Integer
        Public Property Height As Integer

        Friend Sub New(control As UserControl, title As String)
            Me.Control = control
            control.Dock = DockStyle.Fill
            window.Text = title
            window.Controls.Add(control)
        End Sub

        Public Property Visible As Boolean
            Get
                Return window.Visible
            End Get
            Set(value As Boolean)
                If value Then
                    window.ClientSize = New System.Drawing.Size(Width, Height)
                    window.Show()
                Else
                    window.Hide()
                End If
            End Set
        End Property
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Excel

    ' The host item type of a worksheet; the add-in only declares a variable of it.
    Public Class Worksheet
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Ribbon

    Public MustInherit Class RibbonBase
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
    End Class

    Public Class RibbonTab
        Public Property Label As String
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
    End Class

    Public Class RibbonGroup
        Public Property Label As String
        Public ReadOnly Property Items As New List(Of RibbonButton)
    End Class

    Public Class RibbonButton
        Public Property Label As String
        Public Event Click(sender As Object, e As RibbonControlEventArgs)

        Friend Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs)
        End Sub
    End Class

    Public Class RibbonControlEventArgs
        Inherits EventArgs
    End Class

End Namespace
