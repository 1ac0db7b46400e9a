' Projects a longitude/latitude pair into projected X/Y coordinates with the ArcGIS geometry
' library and shows the result in two text boxes.
Imports ESRI.ArcGIS.Geometry

Public Class RadForm1

    Private Sub RadForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Function CONVERT(ByVal Lon As Double, ByVal Lat As Double, ByRef UTM_X As Double, ByRef UTM_Y As Double)
        UTM_X = 0
        UTM_Y = 0

        Dim p As IPoint = New PointClass
        p.PutCoords(Lon, Lat)
        Dim srefFactory As ISpatialReferenceFactory2 = New SpatialReferenceEnvironmentClass

        Dim pConvertedPoint As IPoint
        Dim pConvertedGeom As IGeometry
        Dim pPrjSpaRef As IProjectedCoordinateSystem
        Dim pGeoSpaRef As IGeographicCoordinateSystem

        pGeoSpaRef = srefFactory.CreateGeographicCoordinateSystem(4269)

        pPrjSpaRef = srefFactory.CreateProjectedCoordinateSystem(26917)

        pConvertedGeom = p
        ' The point must carry its source system before Project is called, which rewrites that
        ' point's coordinates in place into the system from factory code 26917.
        pConvertedGeom.SpatialReference = pGeoSpaRef

        pConvertedGeom.Project(pPrjSpaRef)
        pConvertedPoint = pConvertedGeom
        ' Results go out through the ByRef arguments and also into the text boxes.
        UTM_X = pConvertedPoint.X
        UTM_Y = pConvertedPoint.Y
        TxtUTM_X.Text = UTM_X.ToString()
        TxtUTM_Y.Text = UTM_Y.ToString()

    End Function

    Private Sub BtnConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConvert.Click

    End Sub
End Class
