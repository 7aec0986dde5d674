Option Explicit On 

Imports System.Drawing

''' <summary>
''' The click and hint area is kept apart from the paint area, so the two may differ.
''' </summary>
Public Interface IReportSelectableItem

    ''' <summary>
    ''' Get the region which can be clicked on or where UIHint should be shown
    ''' </summary>
    ReadOnly Property SelectableRect() As Rectangle

    ''' <summary>
    ''' Get the region which should be painted
    ''' </summary>
    ReadOnly Property DrawableRect() As Rectangle

    ''' <summary>
    ''' Get the report, section or report item that the property grid shows
    ''' </summary>
    ReadOnly Property Item() As Object

End Interface
