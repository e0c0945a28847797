Namespace My.Resources

    'A strongly-typed resource class, for looking up the images of the forms.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("VeterinaryGate.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Add_record_16x16x8b() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Add_record_16x16x8b", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GaldeRix1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GaldeRix1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Update_Pic2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Update_Pic2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property addnew() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addnew", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imBrush() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imBrush", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
