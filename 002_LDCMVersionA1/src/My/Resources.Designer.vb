Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class for the images in My/Resources.resx.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("LDCM_Version_A._1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property BrushedSilver() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BrushedSilver"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ButtonLEDOff2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ButtonLEDOff2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CaseConfigureBox5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CaseConfigureBox5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CaseOperationsBox2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CaseOperationsBox2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ConnectButtonOff() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ConnectButtonOff"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LaserConfigureBox() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LaserConfigureBox"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LaserOperateBox() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LaserOperateBox"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Logo2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OnOffButton() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OnOffButton"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OnOffButton1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OnOffButton1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ProductPhoto3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ProductPhoto3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SmallButtonOff() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SmallButtonOff"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StatusLEDOff() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StatusLEDOff"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TECConfigureBox3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TECConfigureBox3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TECOperationBox1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TECOperationBox1"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
