' Stand-in for the DAO COM library (Microsoft DAO): nothing in the program uses the database
' engine; these two types exist so UpgradeSupport.vb compiles.
Namespace DAO
    Public Interface DBEngine
    End Interface

    Public Class DBEngineClass
        Implements DBEngine
    End Class
End Namespace
