' Holds a single shared DAO DBEngine, created when the module is first used.
Option Strict Off
Option Explicit On

Friend Module UpgradeSupport

#Region "DAO Retrofit Support"

    Friend DAODBEngine_definst As DAO.DBEngine = New DAO.DBEngineClass

#End Region

End Module
