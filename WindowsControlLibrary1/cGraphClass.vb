Public Class cGraphClass
    ''' <summary>
    ''' Seconds per pixel of each zoom step (the page's zoom is 1-based, 0 = automatic).
    ''' </summary>
    Public Shared mRappSecPix() As Single = {1, 2, 5, 10, 15, 30, 60, 120, 300, 600, 900, 1800, 3600, 7200, 14400, 28800}
End Class
