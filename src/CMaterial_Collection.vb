Imports System.Collections.ObjectModel
''' <summary>
''' Creates a Collection Class of CMaterial objects
''' </summary>
Public NotInheritable Class CMaterial_Collection
  Inherits Collection(Of CMaterial)

End Class
