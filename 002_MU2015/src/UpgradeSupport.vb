' Holds one DAO database engine, created when the module initialises, shared across the assembly.
Option Strict Off
Option Explicit On

Module UpgradeSupport
	
	Friend DAODBEngine_definst As DAO.DBEngine = New DAO.DBEngineClass()
End Module
