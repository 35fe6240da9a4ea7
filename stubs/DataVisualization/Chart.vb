' Stand-in for the chart control of System.Windows.Forms.DataVisualization: Mono ships that
' assembly as an empty shell, so Form3 could not be created. It holds only the members Form3 uses
' and draws no series; SaveImage writes the control's own picture.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum AxisType
        Primary
        Secondary
    End Enum

    Public Class Axis
        Public Property IsStartedFromZero As Boolean = True
        Public Property Title As String = ""
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public ReadOnly Property Position As New ElementPosition
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        ''' <summary>
        ''' Left unset, ChartType here is Line, the only member of this enum, while a real Series
        ''' starts as Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType
        Public Property YAxisType As AxisType
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New Collection(Of Series)

        Public Sub SaveImage(ByVal imageStream As Global.System.IO.Stream, ByVal format As Global.System.Drawing.Imaging.ImageFormat)
            Using bmp As New Global.System.Drawing.Bitmap(Global.System.Math.Max(Width, 1), Global.System.Math.Max(Height, 1))
                DrawToBitmap(bmp, New Global.System.Drawing.Rectangle(0, 0, bmp.Width, bmp.Height))
                bmp.Save(imageStream, format)
            End Using
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
