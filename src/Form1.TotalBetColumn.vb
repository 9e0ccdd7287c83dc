' Declares one event-capable column header field on the partial form class.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this header's events.
    ''' </summary>
    Public WithEvents CH_TotalBet As System.Windows.Forms.ColumnHeader

#End Region

End Class
