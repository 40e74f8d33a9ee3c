Namespace My.Resources

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Adware_Removal_Tool_by_DORMEVAN.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property PayPal() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PayPal"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The next-boot remover, built from Repair_Process/.
        ''' </summary>
        Friend ReadOnly Property Repair_Process() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Repair_Process"), Byte())
            End Get
        End Property

        Friend ReadOnly Property subinacl() As Byte()
            Get
                Return CType(ResourceManager.GetObject("subinacl"), Byte())
            End Get
        End Property
    End Module
End Namespace
