''' <summary>
''' One waveform file's choices in frmGenerateOptions: volume and time scale in percent (100 is a
''' factor of 1) and the offset to the right in pixels.
''' </summary>
Public Class ucFile

End Class
