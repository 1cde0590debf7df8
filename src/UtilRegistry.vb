''' <summary>
''' Handlers take one message String and return nothing.
''' </summary>
Public Delegate Sub UtilRegistryEventHandler(ByVal message As String)
