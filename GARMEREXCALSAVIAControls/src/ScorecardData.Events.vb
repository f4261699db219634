' Adds, to the ScorecardData user control, a delegate type for handlers that take a sender and
' plain EventArgs.
#Region " Imports "

Imports System
Imports System.Windows.Forms
Imports GARMEREX.CALSAVIA
Imports GARMEREX.CALSAVIA.Controls.ScorecardData
#End Region

Partial Public Class ScorecardData
    Inherits System.Windows.Forms.UserControl
#Region " Events "

    ''' <summary>
    ''' Plain EventArgs carries no data, so handlers must read any changed yards value from the
    ''' sender.
    ''' </summary>
    Public Delegate Sub YardsChangeEventHandler(ByVal sender As Object, ByVal e As EventArgs)

#End Region

End Class
