Option Strict On
Option Explicit On

Namespace My.Resources

    'The images of the project (My.Resources): the symbols of the dimension types.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("FlexReport2.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ANG() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ANG", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ANGR() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ANGR", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property COAX() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("COAX", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CONC() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CONC", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CYLTY() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CYLTY", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property D() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("D", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DIST() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DIST", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FLAT() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FLAT", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NRM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NRM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PAR() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PAR", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PERP() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PERP", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PROF() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PROF", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property R() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("R", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RND() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RND", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RUN() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RUN", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RUNTOT() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RUNTOT", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SRF() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SRF", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property STRA() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("STRA", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SYM() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SYM", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TP() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TP", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
