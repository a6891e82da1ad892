''' <summary>
''' Extends IList with a single parameterless Sort for implementing lists to provide.
''' </summary>
Public Interface ISortableList
    Inherits IList

    Sub Sort()
End Interface
