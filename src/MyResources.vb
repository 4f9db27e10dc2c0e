Namespace My.Resources
    ''' <summary>Hands on the resources of Resource.resx, which Resource.Designer.vb reads.</summary>
    Friend Module Resources
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                Return Resource.ResourceManager
            End Get
        End Property
    End Module
End Namespace
