' Creates the one DAO engine that the database helpers share.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module UpgradeSupport
    Friend DAODBEngine_definst As New DAO.DBEngine
    
End Module
