' Stand-in for Flash's ActiveX control (AxShockwaveFlashObjects.AxShockwaveFlash), which cannot be had here.
' A plain control: Form2 only declares it and never creates or calls it.
Namespace AxShockwaveFlashObjects
    Public Class AxShockwaveFlash
        Inherits System.Windows.Forms.Control
    End Class
End Namespace
