Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices

''' <summary>Runs the plug-in's commands as the host does, on files that DRALETO 5.0's own code writes,
''' and reads back what they draw.</summary>
Friend Module Drawing

    Private ReadOnly Property ModelSpace As BlockTableRecord
        Get
            Return Application.DocumentManager.MdiActiveDocument.Database.ModelSpace
        End Get
    End Property

    Function Component(ByVal name As String, ByVal count As Integer) As Thong_Ke_Info
        Return New Thong_Ke_Info With {.A_Symbol = SYS_ID_TK_SYMBOL_CK, .B_Name = name, .E_SL = count}
    End Function

    ''' <summary>A bar of the given shape with L1..L7 100..700, M 60, R 70, D 80 and H 90.</summary>
    Function Bar(ByVal mark As String, ByVal shape As Integer, ByVal diameter As Integer, ByVal count As Integer) As Thong_Ke_Info
        Return New Thong_Ke_Info With {.A_Symbol = SYS_ID_TK_SYMBOL_TK, .B_Name = mark, .C_Type = shape, .D_Fi = diameter,
            .E_SL = count, .F_L1 = 100, .G_L2 = 200, .H_L3 = 300, .I_L4 = 400, .J_L5 = 500, .K_L6 = 600, .L_L7 = 700,
            .M_M = 60, .N_R = 70, .P_D = 80, .Q_H = 90}
    End Function

    ''' <summary>Saves the rows to fileName with Save_File_Ex, in a new current folder, on a new drawing.</summary>
    Sub Save(ByVal fileName As String, ByVal ParamArray rows As Thong_Ke_Info())
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        rows.CopyTo(TK_List, 1)
        TK_Num = rows.Length
        If fileName IsNot Nothing Then Save_File_Ex(fileName)
        ModelSpace.Entities.Clear()
    End Sub

    ''' <summary>Runs the command with answers typed on the console; returns the model space.</summary>
    Function Drawn(ByVal command As Action, Optional ByVal answers As String = "10,20") As List(Of Entity)
        Console.SetIn(New StringReader(answers & vbLf))
        command()
        Return ModelSpace.Entities.ToList()
    End Function

    Function BlockName(ByVal block As BlockReference) As String
        Return DirectCast(block.BlockTableRecord.Target, BlockTableRecord).Name
    End Function

    Function Attributes(ByVal block As BlockReference) As Dictionary(Of String, String)
        Return block.AttributeCollection.Select(Function(id) DirectCast(id.Target, AttributeReference)).ToDictionary(Function(a) a.Tag, Function(a) a.TextString)
    End Function

End Module
