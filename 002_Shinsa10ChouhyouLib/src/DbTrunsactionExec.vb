''' <summary>
''' Adds no members of its own; everything comes from ShinsaDataCls unchanged.
''' </summary>
Public Class DbTrunsactionExec
    Inherits ShinsaDataCls

End Class
