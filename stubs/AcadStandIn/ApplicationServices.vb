' STAND-IN for the CAD program's application object (see Runtime.vb): one open document, its drawing
' and its command line.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Namespace Autodesk.AutoCAD.ApplicationServices

    Public NotInheritable Class Application
        Public Shared ReadOnly Property DocumentManager As New DocumentCollection
    End Class

    Public Class DocumentCollection
        Public ReadOnly Property MdiActiveDocument As New Document
    End Class

    Public Class Document
        Public ReadOnly Property Database As New Database(True, False)
        Public ReadOnly Property Editor As Editor

        Friend Sub New()
            Editor = New Editor(Database)
        End Sub
    End Class

End Namespace
