' Lets a user find and view flow meters on a GIS map: the form loads an ArcGIS map document, fills
' a Telerik grid from the flowMeter_Tbl table and zooms the map to the meters picked in that grid.
' Loading runs Load_Map before Select_All_FlowMeter_Tbl, because the table load already calls
' Find_Location for the first grid row and needs the map and its layers in place. The two buttons
' and the table load all turn grid values into an attribute filter on PM_Code and pass it to
' Find_Location, which selects the matching features on layer 0 and zooms to them. Double-clicking
' a row opens that meter's web address instead.
Imports System.Data.SqlClient
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.SystemUI

Public Class FrmFlowMeter
    ''' <summary>
    ''' Set in Load_Map from the map control's Object; stays Nothing if that step throws.
    ''' </summary>
    Private m_mapControl As IMapControl3 = Nothing
    ''' <summary>
    ''' Taken again from the map control on each Find_Location call, not kept from the load.
    ''' </summary>
    Private pMap As IMap
    Private Is_Point_Selected As Boolean = False

    ''' <summary>
    ''' Builds one filter from every selected grid row. Picking codes A1 and O'K gives "PM_Code =
    ''' 'A1' or PM_Code = 'O''K'"; the doubled quote keeps the value a single SQL literal.
    ''' </summary>
    Private Sub BtnShowAllPoint_Click_1(sender As Object, e As EventArgs) Handles BtnShowAllPoint.Click
        Dim Condition_TXT As String = ""
        For I As Integer = 0 To GridDasturat.Rows.Count - 1
            If GridDasturat.Rows(I).IsSelected Then
                If Condition_TXT = "" Then
                    Condition_TXT = Condition_TXT & "PM_Code = '" & GridDasturat.Rows(I).Cells("FlowMeter_PM").Value.ToString.Replace("'", "''") & "'"
                Else
                    Condition_TXT = Condition_TXT & " or PM_Code = '" & GridDasturat.Rows(I).Cells("FlowMeter_PM").Value.ToString.Replace("'", "''") & "'"
                End If
            End If
        Next
        ' With no row selected the condition stays empty, and the map and its selection are left
        ' as they were.
        If Not Condition_TXT = "" Then
            Find_Location(0, Condition_TXT)
        End If
    End Sub

    ''' <summary>
    ''' Load_Map comes first because the table load ends by zooming the map to the first meter.
    ''' </summary>
    Private Sub FrmFlowMeter_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.Default
        Load_Map()
        Select_All_FlowMeter_Tbl()
    End Sub
    ''' <summary>
    ''' Fills the grid with every flow meter row and zooms the map to the first one. Any database
    ''' error is shown in a message box, and the Finally block closes the connection whether or not
    ''' the query succeeds.
    ''' </summary>
    Function Select_All_FlowMeter_Tbl() As DataTable
        Dim Tbl_items As New DataTable
        Dim Sqlconn As New SqlConnection(ClsConnectionString.MyConnection)
        Dim Sqlcommand As New SqlCommand
        Dim SqlAdp As New SqlDataAdapter

        Try
            Sqlconn.Open()
            Sqlcommand.CommandType = CommandType.Text
            Sqlcommand.Connection = Sqlconn
            Sqlcommand.CommandText = "Select * from flowMeter_Tbl"
            SqlAdp.SelectCommand = Sqlcommand
            SqlAdp.SelectCommand.ExecuteNonQuery()

            SqlAdp.Fill(Tbl_items)
            GridDasturat.DataSource = Tbl_items
            ' An empty table gets no zoom, so the map keeps the full extent set in Load_Map.
            If Tbl_items.Rows.Count > 0 Then
                Find_Location(0, "PM_Code = '" & GridDasturat.Rows(0).Cells("FlowMeter_PM").Value.ToString.Replace("'", "''") & "'")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Sqlconn.State = ConnectionState.Open Then
                Sqlconn.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Binds the map control and opens the map document found under the PathMap setting, then adds
    ''' toolbar tools. Any failure shows a single fixed message, so a missing path and a bad map
    ''' file look the same to the user.
    ''' </summary>
    Sub Load_Map()
        Try
            m_mapControl = axMapControl1.Object
            ' Reads the per-user VB application setting; the third argument is the value returned
            ' when the key is missing.
            Dim path As String = GetSetting("Vista_proj_1", "MySettings", "PathMap", "")
            m_mapControl.LoadMxFile(path & "\Man1GIS-ok - Flow\Man1Project.mxd")
            ' Starts at the whole map so the later zoom to a selection begins from a known view.
            m_mapControl.Extent = m_mapControl.FullExtent
            ArcGis_Menu()
            ' Done after the items are added so the toolbar commands act on this map control.
            axToolbarControl1.SetBuddyControl(axMapControl1)
        Catch ex As Exception
            MsgBox("بروز مشکل در بارگذاری نقشه")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the schematic commands as icon-only items. A True fourth argument starts a new group,
    ''' giving diagram, label size, symbol size, element editing, layout and undo/redo clusters.
    ''' </summary>
    Sub AddSchematicsCommandsToToolbarControl(ByVal toolbarControl As IToolbarControl)
        toolbarControl.AddItem("esriControls.ControlsSchematicCreateDiagramCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSaveDiagramCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicUpdateDiagramCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutPropertiesCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseLabelSizeCommand", -1, -1, True, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseLabelSizeCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreLabelSizeCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicDecreaseSymbolSizeCommand", -1, -1, True, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicIncreaseSymbolSizeCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRestoreSymbolSizeCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicSelectElementTool", -1, -1, True, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicMoveElementTool", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectRootTool", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSelectEndTool", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRemoveLinkPointsCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicSquareLinksCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutExecuteCommand", -1, -1, True, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicLayoutToolControl", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)

        toolbarControl.AddItem("esriControls.ControlsSchematicUndoCommand", -1, -1, True, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
        toolbarControl.AddItem("esriControls.ControlsSchematicRedoCommand", -1, -1, False, 0, _
            esriCommandStyles.esriCommandStyleIconOnly)
    End Sub
    Private Sub ArcGis_Menu()
        axToolbarControl1.AddToolbarDef("esriControls.ControlsMapNavigationToolbar")
        axToolbarControl1.AddItem("esriControls.ControlsMapIdentifyTool", -1, -1, True)
        axToolbarControl1.AddItem("esriControls.ControlsMapFindCommand")
        axToolbarControl1.AddItem("esriControls.ControlsMapMeasureTool")

        Dim menu As IToolbarMenu
        menu = New ToolbarMenu
        menu.CommandPool = axToolbarControl1.CommandPool
        menu.SetHook(axMapControl1)
        menu.AddItem("esriControls.ControlsPageZoomInFixedCommand", -1, -1, False, CType(2, esriCommandStyles))
        menu.AddItem("esriControls.ControlsPageZoomOutFixedCommand", -1, -1, False, CType(2, esriCommandStyles))
        menu.AddItem("esriControls.ControlsPageZoomWholePageCommand", -1, -1, False, CType(2, esriCommandStyles))
        menu.AddItem("esriControls.ControlsPageZoomPageToLastExtentBackCommand", -1, -1, True, CType(2, esriCommandStyles))
        menu.AddItem("esriControls.ControlsPageZoomPageToLastExtentForwardCommand", -1, -1, False, CType(2, esriCommandStyles))
        axToolbarControl1.AddItem("esriControls.ControlsmapHyperlinkTool", -1, -1, True)
        ' Index 0 puts the selection tool and the clear-selection command at the front of the
        ' toolbar instead of appending them.
        axToolbarControl1.AddItem("esriControls.controlsSelectFeaturesTool", 0, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
        axToolbarControl1.AddItem("esriControls.controlsClearSelectionCommand", 0, -1, False, 0, esriCommandStyles.esriCommandStyleIconOnly)
    End Sub
    ''' <summary>
    ''' Replaces whatever was selected with the features of one layer that match condition_txt, then
    ''' zooms to them. The map selection and all graphics are cleared first, so a layer that is not
    ''' a feature layer ends with nothing selected and no zoom. All shown callers pass layer 0.
    ''' </summary>
    Sub Find_Location(ByVal LayerNumber As Integer, ByVal condition_txt As String)
        Try
            pMap = axMapControl1.Map
            pMap.ClearSelection()

            Dim MGC As IGraphicsContainer = CType(pMap, IGraphicsContainer)
            MGC.DeleteAllElements()
            Is_Point_Selected = False

            Dim pActiveView As IActiveView = pMap
            ' An index past the layer count throws here and ends in the location error message.
            If TypeOf (pMap.Layer(LayerNumber)) Is IFeatureLayer Then
                Dim pLayer As IFeatureLayer = CType(pMap.Layer(LayerNumber), IFeatureLayer)
                Dim pFeatureSelection As IFeatureSelection = CType(pLayer, IFeatureSelection)
                Dim pQueryFilter As IQueryFilter = New QueryFilter
                pQueryFilter.WhereClause = condition_txt

                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)
                ' esriSelectionResultNew discards any earlier selection on the layer, so only rows
                ' matching this filter stay selected.
                pFeatureSelection.SelectFeatures(pQueryFilter, esriSelectionResultEnum.esriSelectionResultNew, False)
                pActiveView.PartialRefresh(esriViewDrawPhase.esriViewGeoSelection, Nothing, Nothing)

                Dim m_uid As UID = New UIDClass
                ' Runs the stock zoom-to-selected command in code: OnCreate hooks it to this map
                ' control and OnClick zooms to the selection just made.
                Dim pCmd As ICommand = New ControlsZoomToSelectedCommand
                pCmd.OnCreate(axMapControl1.Object)
                pCmd.OnClick()
            End If
        Catch ex As Exception
            MsgBox("بروز مشکل در پیدا کردن مکان")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the row's FlowMeter_Web value in the browser started by name.
    ''' </summary>
    Private Sub GridDasturat_CellDoubleClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridDasturat.CellDoubleClick
        Try
            ' Only data rows react; header and other non-data rows are ignored.
            If TypeOf e.Row Is Telerik.WinControls.UI.GridViewDataRowInfo Then
                System.Diagnostics.Process.Start("firefox", e.Row.Cells("FlowMeter_Web").Value.ToString)
            End If
        Catch ex As Exception
            MsgBox("برای نمایش نیاز به نرم افزار FireFox میباشد")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same OR filter over the selected rows as the show-all-points button and passes it
    ''' to Find_Location.
    ''' </summary>
    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        Dim Condition_TXT As String = ""
        For I As Integer = 0 To GridDasturat.Rows.Count - 1
            If GridDasturat.Rows(I).IsSelected Then
                If Condition_TXT = "" Then
                    Condition_TXT = Condition_TXT & "PM_Code = '" & GridDasturat.Rows(I).Cells("FlowMeter_PM").Value.ToString.Replace("'", "''") & "'"
                Else
                    Condition_TXT = Condition_TXT & " or PM_Code = '" & GridDasturat.Rows(I).Cells("FlowMeter_PM").Value.ToString.Replace("'", "''") & "'"
                End If
            End If
        Next
        If Not Condition_TXT = "" Then
            Find_Location(0, Condition_TXT)
        End If
    End Sub
End Class
