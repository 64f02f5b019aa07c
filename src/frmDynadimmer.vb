Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDynaDimmer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form releases its window handle and resources even
        ' if disposing one of the components throws.
        Try
            ' When disposing is False this runs from the finalizer, where other managed objects
            ' may already be finalized, so the component list is only touched on an explicit
            ' Dispose. The field stays Nothing when no container was ever assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pbxDynamicom As System.Windows.Forms.PictureBox

#Region "Declarations"
    ''' <summary>
    ''' Compiled into the program as a constant, so changing the printed title means changing this
    ''' line and rebuilding.
    ''' </summary>
    Private Const TitleString As String = "Dynadimmer programmer V2.4.0"     'For use in print
    Private msReceive As String                     'The received message from the programmer is stored in this variable
    'In this array the data of the dynadimmer is stored and handled.
    Private LastProgrammedProgrammerStr As String   'Variable which is used to check whether the programming was successful
    Private LastWrittenMemorySlot As String
    ''' <summary>
    ''' Boolean fields start as False, so the program starts out not connected and not allowed to
    ''' connect until code sets these flags.
    ''' </summary>
    Private AllowedToConnect As Boolean    'Variable which is used to control the connection timer 
    Private ProgrammerConnected As Boolean  'This variable shows whether the program is connected to the programmer
    Private ProgrammerUpToDate As Boolean   'This variable shows whether the program is waiting for the programmer answer
    Private O As Integer   'Variables of nature int
    ''' <summary>
    ''' Integer fields start at 0, so the counters and the selected language indexes begin at 0.
    ''' </summary>
    Private ConnectCount As Integer     'Connection counter 
    Private ProgrammerText As Integer   'Which string to send to the programmer
    Private SelectedProgrammerlanguage As Integer   'Which language has been selected
    Private SelectedApplicationLanguage As Integer  'Which language has been selected
    Private MinimumDimLevelPercentage As Integer
    Private LampTypeIndex As Integer                'Row of the chosen lamp type in Data
    Private OIndex As Integer                       'Index for the O variable
#End Region

#Region "Needed for printing"
    ''' <summary>
    ''' Font and SolidBrush hold GDI+ resources and implement IDisposable.
    ''' </summary>
    Private printFont As Font
    Private printTitle As Font
    Private streamToPrint As System.IO.StreamReader
    ''' <summary>
    ''' Color is a structure and defaults to Color.Empty until it is assigned, so a brush made
    ''' before assignment paints nothing visible.
    ''' </summary>
    Private usercolordim As Color
    Private usercolorcht As Color
    Private userbrushdim As System.Drawing.SolidBrush
    Private userbrushcht As System.Drawing.SolidBrush
    ''' <summary>
    ''' RectangleF is a structure and starts with all coordinates and sizes at zero, so anything
    ''' drawn into one before it is set has no area.
    ''' </summary>
    Private RectFDim1 As RectangleF
    Private RectFDim2 As RectangleF
    Private RectFDim3 As RectangleF
    Private RectFDim4 As RectangleF
    Private RectFDim5 As RectangleF
    Private RectFCht1 As RectangleF
    Private RectFCht2 As RectangleF
    Private RectFCht3 As RectangleF
    Private RectFCht4 As RectangleF
    Private RectFCht5 As RectangleF
    ''' <summary>
    ''' Single fields start at 0, so the margins and the line height have no effect on layout until
    ''' they are set.
    ''' </summary>
    Private PicturestartTop As Single
    Private leftMargin As Single
    Private topMargin As Single
    Private lineheight As Single
    Private cmbUsbtxt As String
#End Region

End Class
