' Starts the program by running Form1 as its main window on a single-threaded apartment thread,
' and declares the form's state as Shared fields, so all code sees one copy of each.
Imports System.Globalization.NumberStyles

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

        Public Sub New()
            MyBase.New()

            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Disposes the designer's components container only when disposing is true; the base class
        ''' call always runs.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

#End Region


    ''' <summary>
    ''' Windows Forms needs an STA thread, and Run blocks until the form closes.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1())
    End Sub

    Public Shared version_no As String = "v1.03"

    Public Shared interval As Integer = 500
    Public Shared hostname As String = "Unknown"
    Public Shared MacroArray(8) As String
    ''' <summary>
    ''' The number is an upper bound, so each (500) array has 501 slots, 0 through 500.
    ''' </summary>
    Public Shared AlreadyWon(500) As String
    Public Shared myarround(500) As String
    Public Shared myarround2(500) As Integer
    Public Shared myarrday(500) As String
    Public Shared myarrday2(500) As Integer
    Public Shared myarrmonth(500) As String
    Public Shared myarrmonth2(500) As Integer

    Public Shared RoundNumber As Integer = 0
    Public Shared GetText(500) As String
    Public Shared GetTextPick(500) As Integer
    Public Shared RoundNames(500) As String
    Public Shared RoundPick(500) As Integer
    Public Shared Countdown As Integer = 0


    ''' <summary>
    ''' Both arrays span 0 to 158, so an index valid in one is valid in the other.
    ''' </summary>
    Public Shared RouletteCode(0 To 158) As String
    Public Shared RouletteCodeType(0 To 158) As String


    Public Shared WinningBetsMaxOut(0 To 36) As String
    Public Shared LastWinningNumber As Integer = 0
    Public Shared randObj As New Random()

    ''' <summary>
    ''' Holds three array references, each Nothing until assigned.
    ''' </summary>
    Public Shared TBArray(0 To 2) As Array
    Public Shared TBArray2(0 To 2) As Array
    Public Shared TBAN As Integer = 1

End Class
