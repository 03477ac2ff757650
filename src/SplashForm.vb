''' <summary>
''' Adds no behaviour; only its designer-built borderless wait message shows.
''' </summary>
Public Class SplashForm


End Class
