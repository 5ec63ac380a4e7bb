Namespace My.Resources

    ''' <summary>
    ''' The program's images, read from Resources.resx. Each is a blank placeholder; statusfalse is
    ''' red and statustrue green.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("NavImport.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property statusfalse() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("statusfalse", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property statustrue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("statustrue", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MoonStar1() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("MoonStar1", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property apri() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("apri", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zoom_in() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom_in", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zoom_out() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom_out", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zoom_fit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom_fit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pan() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pan", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property new_16px() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("new_16px", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save_16px() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save_16px", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_up", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setgeo_32px() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setgeo_32px", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setprj_32px() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setprj_32px", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ConvParamB_32px() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ConvParamB_32px", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working00() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working00", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working01", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working02", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working03", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working04() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working04", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working05() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working05", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working06() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working06", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working07() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working07", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working08() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working08", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working09() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working09", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working10", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working11", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working12() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working12", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working13() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working13", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working14() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working14", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working15() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working15", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working17() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working17", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working18() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working18", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working19() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working19", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working20", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working21() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working21", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working22() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working22", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working23() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working23", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working25() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working25", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working26() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working26", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working27() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working27", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working28() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working28", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working29() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working29", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property process_working30() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("process_working30", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
