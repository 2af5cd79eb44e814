' Communication-busy flag behind Mod_Comm.gblnIsCommPolling: IsCommPoll is True while a poll or transfer holds the link.
Public Class cls_CommStatus

    Public Property IsCommPoll As Boolean

End Class
