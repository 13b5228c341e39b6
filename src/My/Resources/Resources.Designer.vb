Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ViciousRabbitDemo.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _100pblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_100pblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _20pblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_20pblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _21block() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_21block", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _40pblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_40pblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _4spikes() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4spikes", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _60pblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_60pblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _80pblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_80pblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property accelblockl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("accelblockl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property accelblockr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("accelblockr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property accelblockrxlong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("accelblockrxlong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property acid01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acid01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property acid02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acid02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property acid03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acid03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property acidbase() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acidbase", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property acidtop01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acidtop01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property acidtop02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acidtop02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property acidtop03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acidtop03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property acorn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acorn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property apple1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apple1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property apple2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apple2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property asphalt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("asphalt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property asphalt1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("asphalt1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property asphaltgrainy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("asphaltgrainy", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property asphaltlong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("asphaltlong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property banana1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("banana1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property banana2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("banana2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property banana3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("banana3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basalt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basalt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basalt20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basalt20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basicblue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basicblue", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball14", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball15", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball17() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball17", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property basketball9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("basketball9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bee_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bee_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bee_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bee_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property beet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("beet", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bellpepper() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bellpepper", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bguard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bguard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bigendwood() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bigendwood", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bigvertwood() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bigvertwood", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bigwood() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bigwood", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bjboff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bjboff", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bjbon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bjbon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bladeshooter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bladeshooter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property blbrick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blbrick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property blueball1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blueball1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluejay() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluejay", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluejay2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluejay2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluejay3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluejay3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluesky1h() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluesky1h", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluesky1i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluesky1i", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluesky1j() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluesky1j", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluesky1k() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluesky1k", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluesky1l() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluesky1l", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluesky1m() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluesky1m", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluesky1n() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluesky1n", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bluesky1o() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluesky1o", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property blueslick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blueslick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property blueslicklong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blueslicklong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property board_art() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("board_art", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property board_engine() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("board_engine", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property board_first() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("board_first", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property board_music() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("board_music", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property board_programming() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("board_programming", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property board_story() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("board_story", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property board_testers() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("board_testers", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bobmole() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bobmole", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property boilingbase() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("boilingbase", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property branch1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("branch1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property branch1r() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("branch1r", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property branch2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("branch2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property branch2r() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("branch2r", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property brick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("brick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property broccoli1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("broccoli1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property broccoli2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("broccoli2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property broccoli3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("broccoli3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property broccoli4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("broccoli4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property broccoli5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("broccoli5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property brokenwindow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("brokenwindow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property brownmarble() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("brownmarble", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property brushedmetal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("brushedmetal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cage", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cardinal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cardinal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cardinalnote() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cardinalnote", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property carrot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("carrot", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property caution() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("caution", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cautioncold() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cautioncold", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cautionhot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cautionhot", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cautionsign1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cautionsign1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cavewdoor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cavewdoor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property celery1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("celery1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property celery2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("celery2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property chinchilla() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chinchilla", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cloud9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cloud9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property clover1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("clover1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property colorz() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("colorz", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property colorz2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("colorz2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property colorz3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("colorz3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor14", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyor9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyor9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyoredgel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyoredgel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyoredger() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyoredger", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred14", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property conveyorred9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("conveyorred9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property coral1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("coral1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property coral2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("coral2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property coralgirder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("coralgirder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cpoff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cpoff", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cpon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cpon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property crown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("crown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property darkbasalt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("darkbasalt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property darkbasalt1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("darkbasalt1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property darkbasalt2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("darkbasalt2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property darkbasaltv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("darkbasaltv", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property defense() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("defense", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dirtlong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dirtlong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property doorin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doorin", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property doorseethru() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doorseethru", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property doorsolid() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doorsolid", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dsdoor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dsdoor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property dsdoorin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dsdoorin", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property evilsun() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("evilsun", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property evilsun2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("evilsun2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property eyeshooter1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eyeshooter1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property eyeshooter2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eyeshooter2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property eyeshooter3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eyeshooter3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property factorydoor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("factorydoor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property factorydoorin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("factorydoorin", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property factorytile10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("factorytile10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property factorytile11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("factorytile11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property factorytile7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("factorytile7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property factorytile8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("factorytile8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property factorytile9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("factorytile9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property farrowr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("farrowr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property farrowr2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("farrowr2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fatkat1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fatkat1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fatkat2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fatkat2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fglass() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fglass", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fgrandom() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fgrandom", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fgrandom2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fgrandom2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property fgrandom3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fgrandom3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property finishblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("finishblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property flower_purple() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flower_purple", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property flower_tulip() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flower_tulip", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property flower_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flower_yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property flower_yellow_huge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flower_yellow_huge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property flowerpot1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flowerpot1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property freezingbase() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("freezingbase", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property frogrates() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frogrates", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property glass1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("glass1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property glass2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("glass2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property glassshard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("glassshard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property glassspitter1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("glassspitter1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property glassspitter2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("glassspitter2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property glock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("glock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property goldbasic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("goldbasic", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property goldblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("goldblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property goldfinch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("goldfinch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property goldslope() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("goldslope", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property goldsquare() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("goldsquare", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property gosign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gosign", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property gosignl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gosignl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property granite2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("granite2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grass1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grass1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grass2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grass2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grass3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grass3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grass4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grass4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grassendl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grassendl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grassendr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grassendr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grassground() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grassground", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grasslift() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grasslift", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property grassplat() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grassplat", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property graystone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graystone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property graystone2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graystone2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property graystone3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graystone3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property greenflag() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("greenflag", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property greenstone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("greenstone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ground() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ground", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property groundbk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("groundbk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property guardbox() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("guardbox", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property gull1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gull1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property gull2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gull2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property gull3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gull3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property gunlock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gunlock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property happen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("happen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hayroll() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hayroll", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property heartv1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("heartv1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property heartv2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("heartv2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property heartv3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("heartv3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property heartv4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("heartv4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hidden1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hidden1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hidden2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hidden2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hidden3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hidden3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hidden4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hidden4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hidden5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hidden5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hmag1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hmag1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hmag2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hmag2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hmag3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hmag3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hmag4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hmag4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblock63() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblock63", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblockbig() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblockbig", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblockbiglong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblockbiglong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblockdull() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblockdull", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblocklong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblocklong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblockmedlong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblockmedlong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblockmedtall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblockmedtall", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblockoff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblockoff", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotblocktall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotblocktall", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotcavebkg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotcavebkg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotlaserbase() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotlaserbase", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hotlift() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hotlift", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property hottoast() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("hottoast", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property house1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("house1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ice() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ice", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icecave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icecave", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icecavedoor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icecavedoor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icecavedoordark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icecavedoordark", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icecube() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icecube", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icelaser_charged() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icelaser_charged", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icelaser_uncharged() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icelaser_uncharged", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icelaserbase() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icelaserbase", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iceskyd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iceskyd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iceskye() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iceskye", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iceskyf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iceskyf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iceskyg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iceskyg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iceskyh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iceskyh", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iceskyi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iceskyi", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iceskyj() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iceskyj", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iceskyk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iceskyk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icyeye() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icyeye", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icyeye2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icyeye2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property itemsquirrel1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("itemsquirrel1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property itemsquirrel2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("itemsquirrel2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property itemsquirrel3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("itemsquirrel3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property jewelplatform() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jewelplatform", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property jumbojunco() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jumbojunco", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property laptop1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("laptop1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property laptop2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("laptop2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property laser_charged() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("laser_charged", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property laser_uncharged() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("laser_uncharged", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lava1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lava1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavacavebkg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavacavebkg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavacavebkg2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavacavebkg2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavacavebkga() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavacavebkga", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavacavebkgb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavacavebkgb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavacavebkgc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavacavebkgc", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavacavey() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavacavey", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavacavez() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavacavez", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavatexturemed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavatexturemed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavatranslucent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavatranslucent", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavatranslucentsmall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavatranslucentsmall", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lavatranslucentsmall2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lavatranslucentsmall2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property leaf1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("leaf1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lettuce() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lettuce", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lguard1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lguard1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lguard2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lguard2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lguard3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lguard3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lifebarbase() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lifebarbase", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lift1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lift1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lightboxoff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lightboxoff", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lightboxon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lightboxon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lightsteel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lightsteel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lightsteelhuge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lightsteelhuge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lightsteellong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lightsteellong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property limestone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("limestone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lizardsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lizardsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lizardsm2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lizardsm2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property loadinggraphic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("loadinggraphic", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property loadpod() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("loadpod", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lockblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lockblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property longbasalt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("longbasalt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property longbrick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("longbrick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property longice() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("longice", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property longsnow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("longsnow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property longstainless() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("longstainless", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property longvertbrick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("longvertbrick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property lsnow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lsnow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property madrobot1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("madrobot1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property majorpane() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("majorpane", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property majorpane2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("majorpane2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property majorpane3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("majorpane3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property majorpane4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("majorpane4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mapstone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mapstone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mapstonebig() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mapstonebig", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metal3dplatform() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metal3dplatform", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metallic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metallic", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metalpole() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metalpole", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metaltile1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metaltile1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metaltile1endl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metaltile1endl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metaltile1endr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metaltile1endr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metaltile1long() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metaltile1long", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property metaltile1med() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("metaltile1med", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property meteorite1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("meteorite1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property minigreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("minigreen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property miniwood() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("miniwood", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property molecular() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("molecular", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mount1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mount1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mount1b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mount1b", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mountsky1n() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mountsky1n", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mountsky1o() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mountsky1o", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mw1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mw1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mw2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mw2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property mw3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mw3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property nestbox() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nestbox", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property nestbox_open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nestbox_open", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property newspaper() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("newspaper", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property notoksign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("notoksign", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property null() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("null", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property offense() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("offense", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property oksign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("oksign", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property orange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("orange", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property oxygenbase() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("oxygenbase", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property peach() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("peach", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property peapod() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("peapod", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property peapod2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("peapod2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property peapod3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("peapod3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pear1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pear1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pear2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pear2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pear3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pear3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pear4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pear4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pfcat1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pfcat1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pfcat2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pfcat2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property planets1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("planets1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property planets2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("planets2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property planets3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("planets3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property planets4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("planets4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property plock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("plock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property punlock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("punlock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property purplestone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("purplestone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property purpskye() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("purpskye", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property purpskyf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("purpskyf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property purpskyg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("purpskyg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property purpskyh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("purpskyh", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property purpskyi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("purpskyi", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pws() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pws", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rabbitnote() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rabbitnote", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rcoin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rcoin", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property recharge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("recharge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rechargebig() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rechargebig", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redblock820() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redblock820", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redblockhuge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redblockhuge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redblocklong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redblocklong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redblockmed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redblockmed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redblockreg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redblockreg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redchain() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redchain", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redjewel2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redjewel2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redlb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redlb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redstomp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redstomp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property redstones() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redstones", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ricestone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ricestone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rj10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rj10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rj20gl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rj20gl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rj20gr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rj20gr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rjbkg8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rjbkg8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rjbkg9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rjbkg9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rjdoor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rjdoor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rjdoorin() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rjdoorin", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property royalpane1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("royalpane1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property royalpane2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("royalpane2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property royalpane3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("royalpane3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property royalpane4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("royalpane4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rubberblock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rubberblock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rubberblockpurp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rubberblockpurp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rubberblockpurp2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rubberblockpurp2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rubberpurpline() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rubberpurpline", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rubberpurpline2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rubberpurpline2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rubbersquirrel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rubbersquirrel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ruby() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ruby", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ruby2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ruby2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property savepod() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("savepod", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sawblade1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sawblade1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sawblade2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sawblade2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sawblade3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sawblade3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sawblade4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sawblade4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sawblade5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sawblade5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sign_general() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sign_general", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sign100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sign100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sign1500() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sign1500", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sign500() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sign500", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property signjump2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("signjump2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sinkingbasalt1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sinkingbasalt1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sinkingbasalt2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sinkingbasalt2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sinkingbasalt3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sinkingbasalt3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sinkingsnow1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sinkingsnow1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sinkingsnow2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sinkingsnow2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sinkingsnow3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sinkingsnow3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property smallcavedoor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("smallcavedoor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property smallendwood() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("smallendwood", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property smallgull1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("smallgull1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property smallgull2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("smallgull2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property smallgull3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("smallgull3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property smallwood() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("smallwood", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property snowflake() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("snowflake", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property snowlong() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("snowlong", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property spikes16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("spikes16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property spikes32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("spikes32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property spikes8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("spikes8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property spring() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("spring", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property squirrelbot1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("squirrelbot1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property squirrelbot2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("squirrelbot2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stainedgranite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stainedgranite", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stainlesssteel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stainlesssteel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property starburstsunset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("starburstsunset", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property starlayer1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("starlayer1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sterball() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sterball", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sterfont() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sterfont", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stompableice() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stompableice", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stonesthinlevel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stonesthinlevel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stonesthinlevel2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stonesthinlevel2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stonesthinlevellonger() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stonesthinlevellonger", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stopsign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stopsign", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stopsign1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stopsign1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stove1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stove1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property strawberry1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("strawberry1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sun() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sun", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property swimfrog() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("swimfrog", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property teleporter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("teleporter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property throwsquirrel1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("throwsquirrel1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property throwsquirrel2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("throwsquirrel2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property timerblockoff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("timerblockoff", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property timerblockon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("timerblockon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property toaster1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toaster1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property toaster2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toaster2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property toaster3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toaster3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property toaster4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toaster4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property transport1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("transport1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property transport2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("transport2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property transport3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("transport3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tree1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tree1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tree2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tree2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tree3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tree3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property treetexture() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("treetexture", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ultrajuicer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ultrajuicer", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property upsigngrackle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("upsigngrackle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property upsigngrackle2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("upsigngrackle2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vertstainless() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vertstainless", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vertstainless2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vertstainless2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vine1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vine1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property volcsky1h() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("volcsky1h", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property volcsky1i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("volcsky1i", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property volcsky1j() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("volcsky1j", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property volcsky1k() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("volcsky1k", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property volcsky1l() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("volcsky1l", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property volcsky1m() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("volcsky1m", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property volcsky1n() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("volcsky1n", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vr1up9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vr1up9", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrauthor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrauthor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property VRDemos() As String
            Get
                Return ResourceManager.GetString("VRDemos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property VRDemoVersion() As String
            Get
                Return ResourceManager.GetString("VRDemoVersion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrlogotry2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrlogotry2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrs_jumpl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrs_jumpl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrs_jumpr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrs_jumpr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrs_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrs_left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrs_left2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrs_left2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrs_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrs_right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrs_right2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrs_right2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrsign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrsign", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrw57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrw57", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vrw64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vrw64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vskyd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vskyd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vskye() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vskye", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vskyf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vskyf", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vskyg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vskyg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vskyh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vskyh", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vskyi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vskyi", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vskyj() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vskyj", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vskyk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vskyk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wallpaper1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wallpaper1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wecatbird() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wecatbird", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property woodbeam() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("woodbeam", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property woodbkg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("woodbkg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property woodblock1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("woodblock1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property woodblocksm1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("woodblocksm1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property woodishwall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("woodishwall", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property xlongvertbrick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("xlongvertbrick", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property yellowsquash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("yellowsquash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
