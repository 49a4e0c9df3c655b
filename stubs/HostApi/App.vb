' Stand-in for the host program's API (the real host can't be had here): its application and UI, with
' only the members that the plug-in calls.
Namespace CamBam
    Public Class ThisApplication
        Public Shared TopWindow As Form

        ' The host's log: one line on standard output.
        Public Shared Sub AddLogMessage(text As String)
            Console.WriteLine(text)
        End Sub

        Public Shared Sub AddLogMessage(level As Integer, text As String)
            Console.WriteLine(text)
        End Sub
    End Class
End Namespace

Namespace CamBam.UI
    Public Class CamBamUI
        Public Shared MainUI As CamBamUI
        Public Menus As New MainMenus
        Public ActiveView As New CADView
        Public UndoBuffer As New UndoBuffer
    End Class

    Public Class MainMenus
        Public mnuPlugins As New ToolStripMenuItem("Plugins")
    End Class

    ' The view of the drawing; there is no renderer.
    Public Class CADView
        Public CADFile As New CAD.CADFile
        Public SelectedEntities As CAD.Entity() = {}

        Public Sub [Select](entities As IEnumerable)
            SelectedEntities = entities.Cast(Of CAD.Entity).ToArray()
        End Sub

        Public Sub UpdateViewport()
        End Sub
    End Class

    ' Keeps what it is given; no undo command is asked for.
    Public Class UndoBuffer
        Public Items As New List(Of Object)

        Public Sub AddUndoPoint(name As String)
            Items.Add(name)
        End Sub

        Public Sub Add(item As Object)
            Items.Add(item)
        End Sub
    End Class
End Namespace

Namespace CamBam.Util
    ' The host's translation of its UI: the stand-in keeps the English texts.
    Public Class TextTranslation
        Public Shared Sub Translate(form As Control)
        End Sub
    End Class
End Namespace
