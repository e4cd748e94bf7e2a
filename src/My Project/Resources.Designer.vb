Namespace My.Resources

    ''' <summary>
    ''' The images of the buttons and windows, from Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Teldalor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Button_AddNew() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_AddNew", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_AddNew_Enter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_AddNew_Enter", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_AddNew_Move() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_AddNew_Move", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Cancel_W() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Cancel_W", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Cancel_Enter_W() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Cancel_Enter_W", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Cancel_Move_W() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Cancel_Move_W", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Del() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Del", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Del_Enter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Del_Enter", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Del_Move() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Del_Move", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Edit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Edit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Edit_Enter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Edit_Enter", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Edit_Move() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Edit_Move", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK_Enter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK_Enter", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_OK_Move() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_OK_Move", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Save", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Save_Enter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Save_Enter", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_Save_Move() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_Save_Move", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pop_window() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pop_window", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
