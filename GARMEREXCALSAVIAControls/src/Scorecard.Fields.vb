Imports GARMEREX.Infrastructure.Controls

Partial Public Class Scorecard
    Inherits UserControl

#Region " Fields "

#Region "Control Declarations"

#Region "Front 9 Yardage Markers"

#End Region

#Region "Front 9 Par Markers"

#End Region

#Region "Back 9 Par Markers"

#End Region

#Region "Back 9 Yardage Markers"

#End Region

#Region "Back 9 Equitable Stroke Control"

#End Region

#Region "Back 9 Gross Scores"

#End Region

#Region "Back 9 Hole Markers"

#End Region
#End Region

#End Region

End Class
