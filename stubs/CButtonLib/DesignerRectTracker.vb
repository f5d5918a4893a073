' Stand-in for CButtonLib.DesignerRectTracker: a designer's handle on a CButton focal point, kept as set.
Public Class DesignerRectTracker
    Public Property IsActive As Boolean
    Public Property TrackerRectangle As RectangleF
End Class
