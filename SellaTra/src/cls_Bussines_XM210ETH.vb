' Configuration rows of the XM210 Ethernet model (frmXM210ETHAlarmeConfig): the same per-channel _Config and _Alarm tables as the XM210, so it is its twin cls_Bussines_XM210.
Public Class cls_Bussines_XM210ETH
    Inherits cls_Bussines_XM210

End Class
