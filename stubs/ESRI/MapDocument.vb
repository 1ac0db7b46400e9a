' Stand-in for an ArcMap map document (.mxd) as ArcGIS Engine's MapControl.LoadMxFile reads it.
' The stand-in reads its own small plain-text format (UTF-8) instead of the host's binary one:
'
'   # comment (also blank lines)
'   map <name>                                    optional
'   utm <zone>N|S                                 optional: map units are metres of that UTM zone
'                                                 (GPS positions are projected into it)
'   extent <xmin> <ymin> <xmax> <ymax>            optional full extent; default: the features' bounds + 5%
'   layer <name>                                  starts a layer; layers are numbered 0, 1, ... in file
'                                                 order (Layer(0) is the first; it is drawn on top)
'   alias <alias name>                            the feature class alias (IFeature.Class.AliasName),
'                                                 e.g. ManhooltN2PM, Valve, Pipe; default: the layer name
'   geometry point|line|polygon                   default point
'   color <r> <g> <b>                             optional drawing colour of the layer
'   fields <name>[:int|double|string] | ...       the attribute fields (default type string); OBJECTID
'                                                 (int) is put first when not listed, numbered 1, 2, ...
'   point <x> <y> | <value> | <value> ...          a point feature and its values, in field order
'   line <x> <y>, <x> <y>, ... | <value> | ...     a line feature (two vertices or more)
'   polygon <x> <y>, <x> <y>, ... | <value> | ...  a polygon feature (ring, three vertices or more)
'
' Keywords are case-insensitive; numbers use a dot; values are trimmed; an empty value of an int or
' double field is NULL. Backslashes in the document path are taken as folder separators.
' Example: stubs/ESRI/sample/Man1GIS-ok/Man1Project.mxd (see stubs/ESRI/README.md).
Imports System.Globalization
Imports System.IO
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry

Namespace ESRI.ArcGIS.Controls

    Friend Module MapDocument

        Private ReadOnly Palette As Drawing.Color() = {Drawing.Color.Firebrick, Drawing.Color.RoyalBlue, Drawing.Color.DarkGreen, Drawing.Color.DarkOrange, Drawing.Color.Purple}

        ''' <summary>Reads the document into map (its layers) and returns the full extent.</summary>
        Function Load(path As String, map As MapData) As EnvelopeClass
            If String.IsNullOrEmpty(path) Then Throw New Runtime.InteropServices.COMException("No map document path was given.")
            Dim file = path
            If IO.Path.DirectorySeparatorChar <> "\"c Then file = file.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(file) Then Throw New FileNotFoundException("Map document not found: " & path, path)

            Dim full As EnvelopeClass = Nothing
            Dim layer As FeatureLayerData = Nothing
            Dim n = 0
            For Each raw In IO.File.ReadAllLines(file, Text.Encoding.UTF8)
                n += 1
                Dim line = raw.Trim()
                If line = "" OrElse line.StartsWith("#") Then Continue For
                Dim sp = line.IndexOfAny({" "c, ControlChars.Tab})
                Dim key = If(sp < 0, line, line.Substring(0, sp)).ToLowerInvariant()
                Dim rest = If(sp < 0, "", line.Substring(sp + 1).Trim())
                Try
                    Select Case key
                        Case "map"
                        Case "utm"
                            Dim z = rest.ToUpperInvariant()
                            map.UtmNorth = Not z.EndsWith("S")
                            map.UtmZone = CInt(z.TrimEnd("N"c, "S"c))
                        Case "extent"
                            Dim v = Nums(rest)
                            full = New EnvelopeClass
                            full.PutCoords(v(0), v(1), v(2), v(3))
                        Case "layer"
                            layer = New FeatureLayerData With {.Owner = map, .LayerName = rest, .Color = Palette(map.Layers.Count Mod Palette.Length)}
                            layer.Cls = New FeatureClassData With {.Name = rest}
                            map.Layers.Add(layer)
                        Case "alias" : Need(layer).Cls.AliasName = rest
                        Case "geometry" : Need(layer).Cls.ShapeKind = rest.ToLowerInvariant()
                        Case "color"
                            Dim v = Nums(rest)
                            Need(layer).Color = Drawing.Color.FromArgb(CInt(v(0)), CInt(v(1)), CInt(v(2)))
                        Case "fields"
                            Dim fl = Need(layer).Cls.FieldList
                            For Each part In rest.Split("|"c)
                                Dim nm = part.Trim(), typ = esriFieldType.esriFieldTypeString
                                If nm = "" Then Continue For
                                Dim c = nm.IndexOf(":"c)
                                If c > 0 Then
                                    Select Case nm.Substring(c + 1).Trim().ToLowerInvariant()
                                        Case "int", "integer" : typ = esriFieldType.esriFieldTypeInteger
                                        Case "double", "float" : typ = esriFieldType.esriFieldTypeDouble
                                        Case Else : typ = esriFieldType.esriFieldTypeString
                                    End Select
                                    nm = nm.Substring(0, c).Trim()
                                End If
                                If nm.Equals("OBJECTID", StringComparison.OrdinalIgnoreCase) Then typ = esriFieldType.esriFieldTypeOID
                                fl.Items.Add(New FieldDef(nm, typ))
                            Next
                        Case "point", "line", "polygon"
                            AddFeature(Need(layer), key, rest)
                        Case Else
                            Throw New FormatException("unknown keyword '" & key & "'")
                    End Select
                Catch ex As Exception When Not TypeOf ex Is Runtime.InteropServices.COMException
                    Throw New Runtime.InteropServices.COMException("Map document " & path & ", line " & n & ": " & ex.Message)
                End Try
            Next

            If full Is Nothing Then
                full = New EnvelopeClass
                For Each l In map.Layers
                    For Each f In l.Cls.Features
                        full.Union(f.ShapeGeometry.Bounds())
                    Next
                Next
                If full.IsEmpty Then
                    full.PutCoords(0, 0, 1, 1)
                Else
                    Dim pad = Math.Max(Math.Max(full.Width, full.Height) * 0.05, 1)
                    full.PutCoords(full.XMin - pad, full.YMin - pad, full.XMax + pad, full.YMax + pad)
                End If
            End If
            Return full
        End Function

        Private Function Need(l As FeatureLayerData) As FeatureLayerData
            If l Is Nothing Then Throw New FormatException("a 'layer' line must come first")
            Return l
        End Function

        Private Function Nums(s As String) As Double()
            Return s.Split({" "c, ControlChars.Tab, ","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(t) Double.Parse(t, CultureInfo.InvariantCulture)).ToArray()
        End Function

        Private Sub AddFeature(l As FeatureLayerData, kind As String, rest As String)
            Dim cls = l.Cls
            If cls.FieldList.FindField("OBJECTID") < 0 Then
                cls.FieldList.Items.Insert(0, New FieldDef("OBJECTID", esriFieldType.esriFieldTypeOID))
                cls.AutoOid = True
            End If
            Dim parts = rest.Split("|"c)
            Dim coords = parts(0).Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(p) Nums(p)).ToList()
            Dim g As GeometryBase
            Select Case kind
                Case "point" : g = New Point
                Case "line" : g = New Polyline
                Case Else : g = New Polygon
            End Select
            If kind = "point" Then
                If coords.Count <> 1 Then Throw New FormatException("a point has one x y pair")
                CType(g, Point).PutCoords(coords(0)(0), coords(0)(1))
            Else
                For Each c In coords
                    If c.Length <> 2 Then Throw New FormatException("vertices are 'x y' pairs separated by commas")
                    g.Pts.Add(New PointF2(c(0), c(1)))
                Next
                If g.Pts.Count < If(kind = "line", 2, 3) Then Throw New FormatException("too few vertices")
            End If
            Dim given = parts.Skip(1).Select(Function(p) p.Trim()).ToList()
            Dim values(cls.FieldList.Items.Count - 1) As Object
            ' values follow the listed fields; an OBJECTID the reader added is numbered 1, 2, ...
            Dim listed = cls.FieldList.Items.Skip(If(cls.AutoOid, 1, 0)).ToList()
            If given.Count <> listed.Count Then Throw New FormatException("expected " & listed.Count & " values, found " & given.Count)
            For i = 0 To listed.Count - 1
                values(cls.FieldList.Items.IndexOf(listed(i))) = ToValue(given(i), listed(i).Type)
            Next
            If cls.AutoOid Then values(0) = cls.Features.Count + 1
            g.SpatialReference = l.Owner.SpatialReference
            cls.Features.Add(New Feature With {.Cls = cls, .Values = values, .ShapeGeometry = g})
        End Sub

        Private Function ToValue(s As String, t As esriFieldType) As Object
            Select Case t
                Case esriFieldType.esriFieldTypeInteger, esriFieldType.esriFieldTypeOID
                    If s = "" Then Return DBNull.Value
                    Return Integer.Parse(s, CultureInfo.InvariantCulture)
                Case esriFieldType.esriFieldTypeDouble
                    If s = "" Then Return DBNull.Value
                    Return Double.Parse(s, CultureInfo.InvariantCulture)
                Case Else
                    Return s
            End Select
        End Function
    End Module
End Namespace
