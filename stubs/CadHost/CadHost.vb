' STAND-IN for the CAD program's host part (see ../AcadStandIn/Runtime.vb): a console that loads a
' plug-in as the CAD program does, runs the commands typed at "Command:", and after each command prints
' the drawing's model space. An empty line or the end of input ends it.
'   mono CadHost.exe <path of the plug-in's dll>
Imports System.Reflection
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime

Module CadHost

    Sub Main(ByVal args As String())
        Dim commands As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)
        For Each type In Assembly.LoadFrom(args(0)).GetTypes()
            For Each method In type.GetMethods()
                Dim command = method.GetCustomAttribute(Of CommandMethodAttribute)()
                If command IsNot Nothing Then commands(command.GlobalName) = method
            Next
        Next
        Console.WriteLine("Commands: " & String.Join(", ", commands.Keys))
        Do
            Console.Write("Command: ")
            Dim name = Console.ReadLine()
            If name Is Nothing OrElse name.Trim() = "" Then Exit Do
            If Console.IsInputRedirected Then Console.WriteLine(name)
            Dim method As MethodInfo = Nothing
            If Not commands.TryGetValue(name.Trim(), method) Then
                Console.WriteLine("Unknown command.")
                Continue Do
            End If
            Try
                ' A new instance is made for every call, so instance fields do not carry over
                ' between commands here, unlike AutoCAD, which keeps one instance of the command
                ' class per document.
                method.Invoke(If(method.IsStatic, Nothing, Activator.CreateInstance(method.DeclaringType)), Nothing)
            Catch ex As TargetInvocationException
                Console.WriteLine(vbLf & "Command failed: " & ex.InnerException.Message)
            End Try
            Console.WriteLine()
            PrintModelSpace()
        Loop
    End Sub

    ''' <summary>One line per entity: its kind, layer and position, a block's name and attributes, a text's string.</summary>
    Sub PrintModelSpace()
        Dim db = Application.DocumentManager.MdiActiveDocument.Database
        Using tr = db.TransactionManager.StartTransaction()
            Dim table = DirectCast(tr.GetObject(db.BlockTableId, OpenMode.ForRead), BlockTable)
            Dim space = DirectCast(tr.GetObject(table(BlockTableRecord.ModelSpace), OpenMode.ForRead), BlockTableRecord)
            Console.WriteLine("Model space:")
            For Each id In space
                Dim entity = DirectCast(tr.GetObject(id, OpenMode.ForRead), Entity)
                Dim line = "  " & entity.GetType().Name & " layer " & entity.Layer
                If TypeOf entity Is BlockReference Then
                    Dim block = DirectCast(entity, BlockReference)
                    line &= " at " & block.Position.ToString() & " block " &
                            DirectCast(tr.GetObject(block.BlockTableRecord, OpenMode.ForRead), BlockTableRecord).Name
                    For Each attributeId In block.AttributeCollection
                        Dim attribute = DirectCast(tr.GetObject(attributeId, OpenMode.ForRead), AttributeReference)
                        line &= " " & attribute.Tag & "=" & attribute.TextString
                    Next
                ElseIf TypeOf entity Is DBText Then
                    Dim text = DirectCast(entity, DBText)
                    Dim at = If(text.HorizontalMode = TextHorizontalMode.TextLeft, text.Position, text.AlignmentPoint)
                    line &= " at " & at.ToString() & " """ & text.TextString & """"
                ElseIf TypeOf entity Is Line Then
                    Dim segment = DirectCast(entity, Line)
                    line &= " from " & segment.StartPoint.ToString() & " to " & segment.EndPoint.ToString()
                End If
                Console.WriteLine(line)
            Next
        End Using
    End Sub

End Module
