Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MineLix.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property K1f1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("K1f1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property K1f2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("K1f2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property K2f1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("K2f1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property K2f2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("K2f2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property K3f1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("K3f1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property K3f2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("K3f2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Njiku1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Njiku1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Njiku2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Njiku2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Settei1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Settei1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Settei2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Settei2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Xjiku1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Xjiku1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Xjiku2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Xjiku2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Yjiku1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Yjiku1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Yjiku2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Yjiku2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property keisan01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("keisan01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property keisan02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("keisan02"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
