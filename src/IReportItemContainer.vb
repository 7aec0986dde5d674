Option Explicit On 

Imports System.Drawing
Imports VelvatorCollectorEngine

#Region "Interface ...."
''' <summary>
''' Interface for ReportItemContainer_Base
''' </summary>
Public Interface IReportItemContainer
    Inherits IReportSelectableItem
End Interface
#End Region
