Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the bitmaps of My/Resources.resx.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("JK_Paczki_MELRATRA.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CheckBox_Checked_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CheckBox_Checked_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CheckBox_UnChecked_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CheckBox_UnChecked_16x16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property IMPORTUJ() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("IMPORTUJ"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SZUKAJ() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SZUKAJ"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
