Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    '''   A strongly-typed resource class, for looking up the images and the sound of the table.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("NetSoloWhist.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CardBack() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CardBack"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property heart() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("heart"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diamond() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("diamond"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tref() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tref"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property spade() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("spade"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NT() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NT"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CardDeal1() As Global.System.IO.Stream
            Get
                Return ResourceManager.GetStream("CardDeal1")
            End Get
        End Property
    End Module
End Namespace
