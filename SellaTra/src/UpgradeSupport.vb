''' <summary>
''' The single DAO engine the upgraded code reaches as DAODBEngine_definst (also written
''' UpgradeSupport.DAODBEngine_definst).
''' </summary>
Friend Module UpgradeSupport

    Friend DAODBEngine_definst As New DAO.DBEngine

End Module
