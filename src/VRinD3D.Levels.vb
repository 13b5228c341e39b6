Imports System.Reflection

Partial Public Class VRinD3D
    Inherits System.Windows.Forms.Form

#Region "Levels"
    ''' <summary>
    ''' The per-level arrays a game text fills, one entry per level.
    ''' </summary>
    Private Shared ReadOnly LevelArrays() As String = {"MaxBlock", "Blocks", "StartingBlock", "LayerBoundary", "DefaultLoc", "Baseline", "Deathline", "LeftBound", "RightBound", "CamVert", "FluidType", "FluidLine", "LvlName", "LvlDesc", "LvlMusic", "LvlPrecip", "LvlTemp", "LvlZoom", "LvlGravity", "Gravity", "GroundGravity", "AirMobility", "WindSpeed", "WaterFactor", "Offset", "LvlScrollType", "StretchFactor", "MaxGradient", "Gradients", "MaxCutscene", "Cutscenes"}
    ''' <summary>
    ''' Each level starts from these; everything else starts at 0 or empty.
    ''' </summary>
    Private Shared ReadOnly LevelDefaults() As String = {"LayerBoundary=-1", "LvlZoom=1", "Gravity=-5", "AirMobility=1", "WaterFactor=1", "StretchFactor=1", "LvlName=", "LvlDesc="}

    ''' <summary>
    ''' Reads a whole game, every level, from text with one thing a line. Blank lines and lines
    ''' that start with ' are skipped, and so is any other line without "=".
    '''   Level                     starts the next level, numbered from 0.
    '''   Name=Value                after Level, sets that level's entry of the per-level array
    '''                             of that name: Baseline=768, DefaultLoc=100,662, LvlName=Pond.
    '''   Block Material X Y [W H]  adds the level's next block (indices count from 0); its
    '''                             Name=Value lines set Block properties: Transition=1,
    '''                             TiedTo=27,28, Offset=4,0.
    '''   Gradient                  adds a gradient; its Name=Value lines set Gradient properties.
    '''   Cutscene                  adds a cutscene; its lines are Speaker=Message, the speaker -1
    '''                             for the rabbit or the index of a block of the level.
    ''' Points are written x,y and lists a,b,c. The rabbit then enters level 0 at its DefaultLoc.
    ''' </summary>
    Private Sub LoadString(ByVal Text As String)
        Dim Lines() As String = Text.Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
        MaxLevel = Array.FindAll(Lines, Function(L) L.Trim() = "Level").Length - 1
        For Each Name As String In LevelArrays
            Dim Field As FieldInfo = LevelField(Name)
            Field.SetValue(Me, Array.CreateInstance(Field.FieldType.GetElementType(), MaxLevel + 1))
        Next
        Dim Level As Integer = -1
        Dim Target As Object = Nothing
        Dim LevelBlocks As New List(Of Block), LevelGradients As New List(Of Gradient), LevelCutscenes As New List(Of Cutscene)
        For Each Line As String In Lines
            Line = Line.Trim()
            Dim Words() As String = Line.Split(" "c)
            Dim Eq As Integer = Line.IndexOf("="c)
            If Words(0) = "Level" Or Words(0) = "Block" Or Words(0) = "Gradient" Or Words(0) = "Cutscene" Then FinishBlock(Target)
            Select Case Words(0)
                Case "Level"
                    If Level >= 0 Then EndLevel(Level, LevelBlocks, LevelGradients, LevelCutscenes)
                    Level += 1
                    Target = Nothing
                    For Each Pair As String In LevelDefaults
                        SetLevelValue(Level, Pair.Substring(0, Pair.IndexOf("="c)), Pair.Substring(Pair.IndexOf("="c) + 1))
                    Next
                Case "Block"
                    Dim Loc As New Point(CInt(Words(2)), CInt(Words(3)))
                    If Words.Length > 5 Then Target = New Block(Words(1), Loc, CInt(Words(4)), CInt(Words(5))) Else Target = New Block(Words(1), Loc)
                    LevelBlocks.Add(Target)
                Case "Gradient"
                    Target = New Gradient()
                    LevelGradients.Add(Target)
                Case "Cutscene"
                    Target = New Cutscene()
                    LevelCutscenes.Add(Target)
                Case Else
                    If Eq <= 0 Or Line.StartsWith("'") Then Continue For
                    Dim Name As String = Line.Substring(0, Eq).Trim(), Value As String = Line.Substring(Eq + 1).Trim()
                    If Target Is Nothing Then
                        SetLevelValue(Level, Name, Value)
                    ElseIf TypeOf Target Is Cutscene Then
                        CType(Target, Cutscene).AddMessage(CInt(Name), Value, 0)
                    Else
                        Dim Prop As PropertyInfo = Target.GetType().GetProperty(Name)
                        Prop.SetValue(Target, ToValue(Value, Prop.PropertyType), Nothing)
                        If Name = "TiedTo" Then Target.TiedToLength = Target.TiedTo.Length
                    End If
            End Select
        Next
        FinishBlock(Target)
        EndLevel(Level, LevelBlocks, LevelGradients, LevelCutscenes)
        GoThroughDoor(0, -1, -1)
    End Sub

    Private Sub LoadFile(ByVal Path As String)
        LoadString(IO.File.ReadAllText(Path))
    End Sub

    Private Shared Function LevelField(ByVal Name As String) As FieldInfo
        Return GetType(VRinD3D).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic)
    End Function

    Private Sub SetLevelValue(ByVal Level As Integer, ByVal Name As String, ByVal Value As String)
        Dim Values As Array = LevelField(Name).GetValue(Me)
        Values.SetValue(ToValue(Value, Values.GetType().GetElementType()), Level)
    End Sub

    Private Shared Function ToValue(ByVal Text As String, ByVal Type As Type) As Object
        If Type Is GetType(Point) Then
            Dim XY() As String = Text.Split(","c)
            Return New Point(CInt(XY(0)), CInt(XY(1)))
        ElseIf Type Is GetType(Integer()) Then
            Return Array.ConvertAll(Text.Split(","c), Function(T) CInt(T))
        End If
        Return Convert.ChangeType(Text, Type, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Recomputes the box, slope and rotation centre from the values a block's lines set.
    ''' </summary>
    Private Shared Sub FinishBlock(ByVal Target As Object)
        If Not TypeOf Target Is Block Then Exit Sub
        Dim B As Block = Target
        B.FixBlocks()
        If B.Slope <> 0 Then B.SetupSlopeTop()
        B.SetRotationCenter()
    End Sub

    Private Sub EndLevel(ByVal Level As Integer, ByVal LevelBlocks As List(Of Block), ByVal LevelGradients As List(Of Gradient), ByVal LevelCutscenes As List(Of Cutscene))
        Blocks(Level) = LevelBlocks.ToArray() : MaxBlock(Level) = LevelBlocks.Count : LevelBlocks.Clear()
        Gradients(Level) = LevelGradients.ToArray() : MaxGradient(Level) = LevelGradients.Count : LevelGradients.Clear()
        Cutscenes(Level) = LevelCutscenes.ToArray() : MaxCutscene(Level) = LevelCutscenes.Count : LevelCutscenes.Clear()
    End Sub
#End Region
End Class
