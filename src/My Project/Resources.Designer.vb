Option Strict On
Option Explicit On

Namespace My.Resources

    'A strongly-typed resource module for looking up the table's images and sounds.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        'Returns the cached ResourceManager instance used by this module.
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Agony.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CardBack() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CardBack"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CardBackEast() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CardBackEast"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CardBackN() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CardBackN"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CardBackWest() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CardBackWest"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CardFaces() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CardFaces"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CLUBSIMAGE() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CLUBSIMAGE"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DIAMONDSIMAGE() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DIAMONDSIMAGE"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HEARTSIMAGE() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HEARTSIMAGE"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property QuestionTrumps() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("QuestionTrumps"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPADESIMAGE() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPADESIMAGE"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CardSlow() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("CardSlow")
            End Get
        End Property

        Friend ReadOnly Property CardSound() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("CardSound")
            End Get
        End Property

        Friend ReadOnly Property Shuffle() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Shuffle")
            End Get
        End Property
    End Module
End Namespace
