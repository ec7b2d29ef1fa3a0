Namespace My.Resources

    ''' <summary>
    ''' The program's pictures (blank placeholders in src/Resources), read as My.Resources.Name.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Teldalor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property A1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("A1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property A2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("A2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property A3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("A3"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property A4() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("A4"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property A5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("A5"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("B1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("B2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("B3"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B4() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("B4"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("B5"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Back() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Back"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Back_Enter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Back_Enter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Back_Enter_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Back_Enter_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Back_Gif2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Back_Gif2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Back_Move_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Back_Move_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Close_Enter_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Close_Enter_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Close_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Close_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Close_Move_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Close_Move_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Down"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Down_Enter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Down_Enter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Down_Move() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Down_Move"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Help_Enter_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Help_Enter_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Help_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Help_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Help_Move_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Help_Move_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Min_Enter_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Min_Enter_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Min_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Min_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Min_Move_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Min_Move_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Next() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Next"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Next_Enter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Next_Enter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Next_Enter_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Next_Enter_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Next_Gif2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Next_Gif2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Next_Move() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Next_Move"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Next_Move_Gif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Next_Move_Gif"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK_Enter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK_Enter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK_Move() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK_Move"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Save"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Save_Enter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Save_Enter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Save_Move() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Save_Move"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_View() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_View"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_View_Enter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_View_Enter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_View_Move() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_View_Move"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MainForm_Back() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MainForm_Back"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
