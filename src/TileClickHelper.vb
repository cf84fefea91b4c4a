Imports DevExpress.XtraEditors

''' <summary>
''' Holds where a click on the cart's tile view landed, in the grid's own coordinates, while the
''' elements of the clicked tile are searched for the one under it.
''' </summary>
Friend Class TileClickHelper
    Friend ClickPoint As Point

    Friend Function ContainsClickPoint(ByVal element As TileItemElementViewInfo) As Boolean
        Return element.Bounds.Contains(ClickPoint)
    End Function
End Class
