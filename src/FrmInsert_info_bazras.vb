' When the form loads, it replaces the shared Telerik grid localization provider with PersianRGLP.
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem

Public Class FrmInsert_info_bazras

    Private Sub FrmInsert_info_bazras_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' CurrentProvider is a shared setting, so grids outside this form also pick up this
        ' provider.
        Telerik.WinControls.Localization.LocalizationProvider(Of Telerik.WinControls.UI.Localization.RadGridLocalizationProvider).CurrentProvider = New PersianRGLP()

    End Sub

End Class
