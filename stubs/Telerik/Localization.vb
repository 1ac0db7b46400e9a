' Stand-in for Telerik UI for WinForms localization: LocalizationProvider(Of T) with its static
' CurrentProvider, and the grid's provider RadGridLocalizationProvider whose GetLocalizedString
' the program overrides (PersianRGLP). The grid asks CurrentProvider for every text it shows.

Namespace Telerik.WinControls.Localization

    Public MustInherit Class LocalizationProviderBase
        Public MustOverride Function GetLocalizedString(id As String) As String
    End Class

    ''' <summary>Holds the current provider of one kind; setting it tells the controls to redraw.</summary>
    Public Class LocalizationProvider(Of T As {LocalizationProviderBase, New})
        Inherits LocalizationProviderBase

        Private Shared _current As T

        Public Shared Event CurrentProviderChanged As EventHandler

        Public Shared Property CurrentProvider As T
            Get
                If _current Is Nothing Then _current = New T()
                Return _current
            End Get
            Set(value As T)
                _current = value
                RaiseEvent CurrentProviderChanged(Nothing, EventArgs.Empty)
            End Set
        End Property

        Public Overrides Function GetLocalizedString(id As String) As String
            Return id
        End Function
    End Class

End Namespace

Namespace Telerik.WinControls.UI.Localization

    ''' <summary>The ids of the texts the grid shows.</summary>
    Public NotInheritable Class RadGridStringId
        Public Const GroupingPanelDefaultMessage As String = "GroupingPanelDefaultMessage"
        Public Const GroupingPanelHeader As String = "GroupingPanelHeader"
        Public Const NoDataText As String = "NoDataText"
        Public Const SortAscendingMenuItem As String = "SortAscendingMenuItem"
        Public Const SortDescendingMenuItem As String = "SortDescendingMenuItem"
        Public Const ClearSortingMenuItem As String = "ClearSortingMenuItem"
        Public Const GroupByThisColumnMenuItem As String = "GroupByThisColumnMenuItem"
        Public Const UngroupThisColumn As String = "UngroupThisColumn"
        Public Const HideMenuItem As String = "HideMenuItem"
        Public Const BestFitMenuItem As String = "BestFitMenuItem"
        Public Const CopyMenuItem As String = "CopyMenuItem"
        Public Const DeleteRowMenuItem As String = "DeleteRowMenuItem"
        Public Const FilterFunctionContains As String = "FilterFunctionContains"
        Public Const FilterFunctionDoesNotContain As String = "FilterFunctionDoesNotContain"
        Public Const FilterFunctionStartsWith As String = "FilterFunctionStartsWith"
        Public Const FilterFunctionEndsWith As String = "FilterFunctionEndsWith"
        Public Const FilterFunctionEqualTo As String = "FilterFunctionEqualTo"
        Public Const FilterFunctionNotEqualTo As String = "FilterFunctionNotEqualTo"
        Public Const FilterFunctionNoFilter As String = "FilterFunctionNoFilter"
        Public Const FilterMenuClearFilters As String = "FilterMenuClearFilters"
    End Class

    ''' <summary>English texts of the grid; a program overrides GetLocalizedString to translate them.</summary>
    Public Class RadGridLocalizationProvider
        Inherits Telerik.WinControls.Localization.LocalizationProvider(Of RadGridLocalizationProvider)

        Public Overrides Function GetLocalizedString(id As String) As String
            Select Case id
                Case RadGridStringId.GroupingPanelDefaultMessage : Return "Drag a column here to group by this column."
                Case RadGridStringId.GroupingPanelHeader : Return "Group by:"
                Case RadGridStringId.NoDataText : Return "No data to display"
                Case RadGridStringId.SortAscendingMenuItem : Return "Sort Ascending"
                Case RadGridStringId.SortDescendingMenuItem : Return "Sort Descending"
                Case RadGridStringId.ClearSortingMenuItem : Return "Clear Sorting"
                Case RadGridStringId.GroupByThisColumnMenuItem : Return "Group by this column"
                Case RadGridStringId.UngroupThisColumn : Return "Ungroup this group"
                Case RadGridStringId.HideMenuItem : Return "Hide Column"
                Case RadGridStringId.BestFitMenuItem : Return "Best Fit"
                Case RadGridStringId.CopyMenuItem : Return "Copy"
                Case RadGridStringId.DeleteRowMenuItem : Return "Delete Row"
                Case RadGridStringId.FilterFunctionContains : Return "Contains"
                Case RadGridStringId.FilterFunctionDoesNotContain : Return "Does not contain"
                Case RadGridStringId.FilterFunctionStartsWith : Return "Starts with"
                Case RadGridStringId.FilterFunctionEndsWith : Return "Ends with"
                Case RadGridStringId.FilterFunctionEqualTo : Return "Equals"
                Case RadGridStringId.FilterFunctionNotEqualTo : Return "Not equal to"
                Case RadGridStringId.FilterFunctionNoFilter : Return "No filter"
                Case RadGridStringId.FilterMenuClearFilters : Return "Clear Filter"
            End Select
            Return String.Empty
        End Function

        ''' <summary>The current provider's text for id.</summary>
        Friend Shared Function Text(id As String) As String
            Dim s As String = Nothing
            Try
                s = CurrentProvider.GetLocalizedString(id)
            Catch
            End Try
            Return If(s, "")
        End Function
    End Class

End Namespace
