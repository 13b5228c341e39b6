Partial Public Class Block
    ''' <summary>
    ''' Places RotationCenter so that Rotate's formula, at the current Angle and radii, puts the
    ''' block where it stands now (DLeft, DTop).
    ''' </summary>
    Public Sub SetRotationCenter()
        ' Solves Rotate's formula backwards from where the block stands now: the X radius times
        ' the cosine is subtracted from DLeft, and the Y radius times the sine is added to DTop,
        ' with Angle converted from degrees to radians. For example, at Angle 90 with YRadius 30,
        ' DLeft 100 and DTop 200, the centre is (100, 230).
        _RotationCenter = New Point(_DLeft - _XRadius * Math.Cos(_Angle * Math.PI / 180), _DTop + _YRadius * Math.Sin(_Angle * Math.PI / 180))
    End Sub

    ''' <summary>
    ''' Sets what a material means: its pictures (resource names, "null" for none), natural and
    ''' drawn size, category, comment and the flags it implies. An unknown material is a plain
    ''' landable block with the null picture.
    ''' </summary>
    Public Sub SetMaterial(ByVal Mat As String)
        ' Only the properties reset here and in Picture start from a fixed default on each call.
        ' Flags that only some cases set, such as Bounceable, Diggable, Harmful or LSideExc, keep
        ' any value from an earlier material.
        Material = Mat
        Category = ""
        Comment = ""
        Landable = True
        SlideCoeff = 0.08D
        ' An unknown material keeps this 32 by 32 null picture and the defaults above, because no
        ' case overrides them.
        Picture("null", 32, 32)
        Select Case Mat
            'Ground, walls and platforms
            Case "Grass" : Picture("grassground", 64, 64)
            Case "Ground" : Picture("ground", 64, 64)
            Case "Brick" : Picture("brick", 32, 32)
            Case "Stone" : Picture("stone", 32, 32)
            Case "Platform" : Picture("grassplat", 128, 24) : LSideExc = True : RSideExc = True : DSideExc = True
            ' Ice lowers SlideCoeff from the default 0.08 to 0.01.
            Case "Ice" : Picture("ice", 64, 32) : SlideCoeff = 0.01D
            Case "GoldSlope" : Picture("goldslope", 64, 32) : Slope = 0.5D : HasSlope = True
            Case "Lift" : Picture("lift1", 96, 24)
            Case "Conveyor"
                Picture("conveyor1", 128, 24)
                Category = "Conveyor"
                ' KFMax is set before SetupKF is called, and the loop then fills KFPicRef(1) to
                ' KFPicRef(4) with "conveyor1" to "conveyor4".
                KFMax = 4
                SetupKF()
                For I As Integer = 1 To 4
                    KFPicRef(I) = "conveyor" & I
                Next
                ConstantVelocityX = 2
            Case "Spring" : Picture("spring", 32, 32) : Bounceable = True : BounceFactor = 1.6D
            Case "Limestone" : Picture("limestone", 32, 32) : Diggable = 1 : Points = 10
            Case "StompableIce" : Picture("stompableice", 32, 32) : Stompable = 1 : Points = 20
            Case "Spikes" : Picture("spikes32", 32, 32) : SpikyTop = True : Offense = 10
            ' Lava is the only material in this block of cases that clears Landable, because it is
            ' Deadly.
            Case "Lava" : Picture("lava1", 64, 32) : Landable = False : Deadly = True
            Case "MagnetPlate" : Picture("metaltile1", 64, 32) : MagnBott = 1
            Case "20pb" : Picture("_20pblock", 64, 64)
            Case "40pb" : Picture("_40pblock", 64, 64)
            Case "60pb" : Picture("_60pblock", 64, 64)
            Case "80pb" : Picture("_80pblock", 64, 64)
            Case "100pb" : Picture("_100pblock", 64, 64)
            'Switches and the walls they open
            Case "BJB" : Picture("bjboff", 32, 32) : ImageOnRef = "bjbon" : Toggle = 1
            Case "Lock" : Picture("plock", 32, 32) : ImageOnRef = "punlock" : Category = "Lock" : Toggle = 1
            Case "eLock" : Picture("glock", 32, 32) : ImageOnRef = "gunlock" : Category = "eLock" : Toggle = 1
            Case "Guard" : Picture("guardbox", 32, 128) : Category = "Guard"
            Case "eGuard" : Picture("lguard1", 32, 128) : Category = "eGuard"
            Case "bGuard" : Picture("bguard", 32, 128) : Category = "bGuard"
            'Doors and machines, used with the interact key
            Case "Door" : Picture("doorsolid", 64, 96) : ImageOnRef = "doorin" : Category = "Door" : Landable = False
            Case "DoorST" : Picture("doorseethru", 64, 96) : ImageOnRef = "doorin" : Category = "Door" : Landable = False
            Case "DSDoor" : Picture("dsdoor", 64, 96) : ImageOnRef = "dsdoorin" : Category = "Door" : Landable = False
            Case "RJDoor" : Picture("rjdoor", 64, 96) : ImageOnRef = "rjdoorin" : Category = "Door" : Landable = False
            Case "FactoryDoor" : Picture("factorydoor", 64, 96) : ImageOnRef = "factorydoorin" : Category = "Door" : Landable = False
            Case "Teleporter" : Picture("teleporter", 64, 96) : Comment = "Teleporter" : Landable = False
            Case "SavePod" : Picture("savepod", 64, 96) : Comment = "Save Pod" : Landable = False
            Case "LoadPod" : Picture("loadpod", 64, 96) : Comment = "Load Pod" : Landable = False
            Case "Ultrajuicer" : Picture("ultrajuicer", 64, 96) : Comment = "Ultrajuicer" : Landable = False
            Case "Checkpoint" : Picture("cpoff", 32, 64) : ImageOnRef = "cpon" : Comment = "Checkpoint" : Landable = False
            Case "Finish" : Picture("finishblock", 64, 64) : Winning = True : Landable = False
            'Things to collect
            Case "RCoin" : Picture("rcoin", 32, 32) : Collectible = True : Landable = False : Points = 100
            ' Each food shares one setup: a 32 by 32 picture, 10 points and 5 health.
            Case "Apple" : Food("apple1")
            Case "Carrot" : Food("carrot")
            Case "Banana" : Food("banana1")
            Case "OneUp" : Picture("vr1up", 32, 32) : Collectible = True : Landable = False : Points = 50 : LifeEffect = 1
            'Foes
            Case "Toaster" : Picture("toaster1", 48, 48) : Foe(10, 2, 10)
            ' Stompable is set after Foe, which does not touch it, so a Bee can be stomped.
            Case "Bee" : Picture("bee_1", 32, 32) : Foe(5, 1, 5) : Stompable = 1
            'Speakers, whose first four letters pick the cutscene colour
            Case "BlueJay" : Picture("bluejay", 42, 42) : Landable = False
            Case "Cardinal" : Picture("cardinal", 42, 42) : Landable = False
            Case "GoldFinch" : Picture("goldfinch", 42, 42) : Landable = False
            Case "Chinchilla" : Picture("chinchilla", 64, 64) : Landable = False
            Case "ItemSquirrel" : Picture("itemsquirrel1", 64, 64) : Landable = False
            'Scenery
            Case "Sky" : Picture("bluesky1h", 256, 256) : Landable = False
            Case "Cloud" : Picture("cloud1", 128, 64) : Landable = False
        End Select
        ' The drawn size starts equal to the natural size chosen above, so a Platform is drawn at
        ' 128 by 24.
        DWidth = NaturalWidth
        DHeight = NaturalHeight
    End Sub

    ''' <summary>
    ''' Sets the picture and its natural size, and resets ImageOnRef to "null". A case that needs an
    ''' On image must therefore assign it after calling this.
    ''' </summary>
    Private Sub Picture(ByVal Ref As String, ByVal W As Integer, ByVal H As Integer)
        ImageRef = Ref
        ImageOnRef = "null"
        NaturalWidth = W
        NaturalHeight = H
    End Sub

    ''' <summary>
    ''' Food uses Picture, so it clears ImageOnRef and sets the 32 by 32 size before marking the
    ''' block as a collectible that cannot be landed on.
    ''' </summary>
    Private Sub Food(ByVal Ref As String)
        Picture(Ref, 32, 32)
        Category = "Food"
        Collectible = True
        Landable = False
        Points = 10
        HealthEffect = 5
    End Sub

    ''' <summary>
    ''' Sets only combat stats and clears Landable. The picture must come from a separate Picture
    ''' call.
    ''' </summary>
    Private Sub Foe(ByVal Off As Decimal, ByVal Def As Decimal, ByVal Life As Decimal)
        Harmful = True
        Landable = False
        Offense = Off
        Defense = Def
        HP = Life
    End Sub
End Class
