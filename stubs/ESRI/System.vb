' Stand-in for ArcGIS Engine's ESRI.ArcGIS.esriSystem, ESRI.ArcGIS.SystemUI and the ESRI.ArcGIS.ADF
' namespaces (ArcObjects): UIDs, the RECT structure and the command interface. Written from
' MiveRa's calls only.
Namespace ESRI.ArcGIS.esriSystem

    Public Interface IUID
        Property Value As Object
    End Interface

    ''' <summary>A class or interface id, kept as given ("{GUID}" or a ProgID).</summary>
    Public Class UID
        Implements IUID
        Public Property Value As Object Implements IUID.Value
    End Class

    Public Class UIDClass : Inherits UID : End Class

    Public Structure tagRECT
        Public left As Integer, top As Integer, right As Integer, bottom As Integer
    End Structure
End Namespace

Namespace ESRI.ArcGIS.SystemUI

    Public Enum esriCommandStyles
        esriCommandStyleTextOnly = 0
        esriCommandStyleIconOnly = 1
        esriCommandStyleIconAndText = 3
        esriCommandStyleMenuBar = 4
    End Enum

    Public Interface ICommand
        Sub OnCreate(hook As Object)
        Sub OnClick()
    End Interface
End Namespace

Namespace ESRI.ArcGIS.ADF
    ' Nothing of ADF is called; three forms import the namespace, which a type must hold to exist.
    Friend Class AdfNamespace
    End Class
End Namespace

Namespace ESRI.ArcGIS.ADF.CATIDs
    ' Nothing of ADF.CATIDs is called; one form imports the namespace.
    Friend Class CatIdsNamespace
    End Class
End Namespace
