Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("JK_Bibliotekax_3_5.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Grad_niebieski_Jasny2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Grad_niebieski_Jasny2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Grad_niebieski_Jasny31() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Grad_niebieski_Jasny31", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OK", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZAMKNIJ() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZAMKNIJ", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZAMKNIJ_win_flat_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZAMKNIJ_win_flat_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZAPISZ_OK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZAPISZ_OK", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PIORUN() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PIORUN", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DRUKUJ() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DRUKUJ", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property JK_soft() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("JK_soft", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property www_16x16x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("www_16x16x32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property koperta_zamknieta_16x16x32bit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("koperta_zamknieta_16x16x32bit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Zwin_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zwin_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rozwin_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rozwin_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
