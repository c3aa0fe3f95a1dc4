Namespace My.Resources
    ''' <summary>
    ''' Le risorse del programma (Resources.resx).
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is created on first use and kept in resourceMan, so later reads
                ' reuse it. It looks up the base name "BrabeTro.Resources" in this module's
                ' assembly.
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("BrabeTro.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ConfigureIP() As System.Drawing.Bitmap
            Get
                ' CType on an object that is not a Bitmap throws; a missing entry gives Nothing
                ' from GetObject, and Nothing is passed on.
                Return CType(ResourceManager.GetObject("ConfigureIP"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
