Option Strict On
Option Explicit On

Namespace My.Resources

    'Strongly-typed access to the images of My/Resources.resx (each a blank placeholder).
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("VIPMILAVEL.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property BannerAnalyse() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerAnalyse"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerAnchor() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerAnchor"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerAnchorForFormAnchor() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerAnchorForFormAnchor"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerBoundaryShape() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerBoundaryShape"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerDistance() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerDistance"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerEnclosure() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerEnclosure"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerFAMForFormAnchor() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerFAMForFormAnchor"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerFlowCostMatrices() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerFlowCostMatrices"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerHardSoft() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerHardSoft"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerModuleGeometry() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerModuleGeometry"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerOptimize() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerOptimize"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerOrientation() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerOrientation"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerPD() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerPD"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerPadding() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerPadding"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BannerSeed() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BannerSeed"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CostFunctionF1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CostFunctionF1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CostFunctionF2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CostFunctionF2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CostFunctionF3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CostFunctionF3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CostFunctionF4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CostFunctionF4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CostFunctions() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CostFunctions"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeletedRow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeletedRow"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Drop_off_exact() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Drop_off_exact"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ExportACadButton() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ExportACadButton"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ExportDimension22() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ExportDimension22"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ExportMatrixButton23() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ExportMatrixButton23"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Hide_Sidebar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Hide_Sidebar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Main_banner_final_Arial_Non_Italic_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Main_banner_final_Arial_Non_Italic_2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PD_small1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PD_small1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pick_up_exact() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pick_up_exact"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RALBEVO_2006_Banner_Distance_Norms() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RALBEVO_2006_Banner_Distance_Norms"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RALBEVO_2010_Large_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RALBEVO_2010_Large_red"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RALBEVO_2010_Large_red1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RALBEVO_2010_Large_red1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property anchor9() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("anchor9"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property briraria() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("briraria"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_Zoom_In_P2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_Zoom_In_P2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_Zoom_Out_P() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_Zoom_Out_P"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_zoomRect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_zoomRect"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("left"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("right"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
