' STAND-IN for the CAD program's .NET API, which is not on this machine and which no registry serves.
' The CAD program is a host that is not rebuilt here: this library holds only the types and members that
' 002_BRAVIRIO calls, working on an in-memory drawing. CadHost (next folder) loads the plug-in as the
' CAD program does.
Namespace Autodesk.AutoCAD.Runtime

    ''' <summary>Marks a public method as the command of the given name.</summary>
    <AttributeUsage(AttributeTargets.Method)>
    Public Class CommandMethodAttribute
        Inherits Attribute

        Public ReadOnly Property GlobalName As String

        Public Sub New(ByVal globalName As String)
            Me.GlobalName = globalName
        End Sub
    End Class

End Namespace
