Namespace My.Resources

    'The strings of My Project\Resources.resx, read by name through the ResourceManager.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Sitemap_Generator.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

    End Module

End Namespace
