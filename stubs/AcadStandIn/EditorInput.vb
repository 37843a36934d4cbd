' STAND-IN for the CAD program's command line (see Runtime.vb): prompts are written to the console and
' answered from it; an empty line or the end of input cancels. A selection takes every model-space
' entity that the filter admits, as when the user selects all.
Imports System.Globalization
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Namespace Autodesk.AutoCAD.EditorInput

    Public Enum PromptStatus
        OK
        Cancel
        [Error]
    End Enum

    Public Class PromptOptions
        Public Property Message As String

        Public Sub New(ByVal message As String)
            Me.Message = message
        End Sub
    End Class

    Public Class PromptPointOptions
        Inherits PromptOptions

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptIntegerOptions
        Inherits PromptOptions

        Public Property AllowZero As Boolean = True
        Public Property AllowNegative As Boolean = True

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptResult
        Public Property Status As PromptStatus
    End Class

    Public Class PromptPointResult
        Inherits PromptResult

        Public Property Value As Point3d
    End Class

    Public Class PromptIntegerResult
        Inherits PromptResult

        Public Property Value As Integer
    End Class

    Public Class PromptSelectionResult
        Inherits PromptResult

        Public Property Value As SelectionSet
    End Class

    ''' <summary>Group 0 holds the DXF names admitted, separated by commas.</summary>
    Public Class SelectionFilter
        Friend ReadOnly Values As TypedValue()

        Public Sub New(ByVal values As TypedValue())
            Me.Values = values
        End Sub
    End Class

    Public Class SelectionSet
        Private ReadOnly Ids As ObjectId()

        Friend Sub New(ByVal ids As ObjectId())
            Me.Ids = ids
        End Sub

        Public Function GetObjectIds() As ObjectId()
            Return Ids
        End Function
    End Class

    Public Class Editor
        Private ReadOnly Drawing As Database

        Friend Sub New(ByVal drawing As Database)
            Me.Drawing = drawing
        End Sub

        Public Sub WriteMessage(ByVal message As String)
            Console.Write(message)
        End Sub

        ''' <summary>Writes the prompt and reads one line; Nothing for an empty line or the end of input.</summary>
        Private Function Ask(ByVal prompt As String) As String
            Console.Write(prompt)
            Dim answer = Console.ReadLine()
            If Console.IsInputRedirected Then Console.WriteLine(answer)
            If answer Is Nothing OrElse answer.Trim() = "" Then Return Nothing
            Return answer.Trim()
        End Function

        ''' <summary>A point typed as x,y or x,y,z.</summary>
        Public Function GetPoint(ByVal options As PromptPointOptions) As PromptPointResult
            Do
                Dim answer = Ask(options.Message)
                If answer Is Nothing Then Return New PromptPointResult With {.Status = PromptStatus.Cancel}
                ' Only plain x,y or x,y,z is parsed here, while AutoCAD also takes relative (@)
                ' and polar (<) input, which this stub rejects as an invalid point.
                Dim parts = answer.Split(","c)
                Dim c(2) As Double
                Dim valid = parts.Length = 2 OrElse parts.Length = 3
                For i = 0 To parts.Length - 1
                    valid = valid AndAlso Double.TryParse(parts(i), NumberStyles.Float, CultureInfo.InvariantCulture, c(i))
                Next
                If valid Then Return New PromptPointResult With {.Status = PromptStatus.OK, .Value = New Point3d(c(0), c(1), c(2))}
                WriteMessage("Invalid point." & vbLf)
            Loop
        End Function

        Public Function GetInteger(ByVal options As PromptIntegerOptions) As PromptIntegerResult
            Do
                Dim answer = Ask(options.Message)
                If answer Is Nothing Then Return New PromptIntegerResult With {.Status = PromptStatus.Cancel}
                Dim value As Integer
                If Not Integer.TryParse(answer, value) Then
                    WriteMessage("Requires an integer value." & vbLf)
                ElseIf (value = 0 AndAlso Not options.AllowZero) OrElse (value < 0 AndAlso Not options.AllowNegative) Then
                    WriteMessage("Value out of range." & vbLf)
                Else
                    Return New PromptIntegerResult With {.Status = PromptStatus.OK, .Value = value}
                End If
            Loop
        End Function

        Public Function GetSelection(ByVal filter As SelectionFilter) As PromptSelectionResult
            ' Only group 0 is read, and its names are matched whole, ignoring case. Wildcards and
            ' other groups such as layer (8) have no effect here, unlike AutoCAD, where every
            ' group in the filter applies and group 0 accepts wildcard patterns.
            Dim names = filter.Values.Where(Function(v) v.TypeCode = 0).SelectMany(Function(v) CStr(v.Value).Split(","c)).ToList()
            Dim ids = (From entity In Drawing.ModelSpace.Entities
                       Where names.Contains(entity.DxfName, StringComparer.OrdinalIgnoreCase)
                       Select New ObjectId(entity)).ToArray()
            Return New PromptSelectionResult With {.Status = If(ids.Length = 0, PromptStatus.Error, PromptStatus.OK), .Value = New SelectionSet(ids)}
        End Function
    End Class

End Namespace
