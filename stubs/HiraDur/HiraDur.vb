' Stand-in for the HiraDur DUR client library (the government drug-utilisation-review server's client, a COM library
' that no package registry serves). The module only holds these objects (made with CreateObject("HiraDur.Client") and
' so on) and hands them on; nothing here talks to any server.
Imports System.Runtime.InteropServices

Namespace HiraDur

    Public Interface IHIRAClient
    End Interface

    Public Interface IHIRAPrescription
    End Interface

    Public Interface IHIRAResultSet
    End Interface

    <ProgId("HiraDur.Client")>
    Public Class Client
        Implements IHIRAClient
    End Class

    <ProgId("HiraDur.Prescription")>
    Public Class Prescription
        Implements IHIRAPrescription
    End Class

    <ProgId("HiraDur.ResultSet")>
    Public Class ResultSet
        Implements IHIRAResultSet
    End Class

End Namespace
