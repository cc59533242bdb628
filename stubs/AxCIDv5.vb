' Stand-in for the caller-ID device's ActiveX wrapper (Axcidv5callerid.AxCIDv5) that AdisyonPOS
' places on its main form. A device, not rebuilt here: a plain control.
Namespace Axcidv5callerid

    Public Class AxCIDv5
        Inherits Control
    End Class

End Namespace
