Namespace Cache
    ''' <summary>
    ''' Handed to the setCacheDependency callback of ICacheProvider.GetItem, which sets the dependency
    ''' of the item being cached. No provider in the tree uses a member of it yet.
    ''' </summary>
    Public Class CacheDependencyArgs
    End Class
End Namespace
