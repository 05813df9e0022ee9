' Draws an X–Y line chart of up to ten data series that share one X array onto a Graphics supplied
' by the caller. The caller sets the Graphics, size, borders and display flags, then assigns
' Xarray, which at once computes the X range and X tick spacing. Each series is then passed
' through Yarray, and DrawTheGraph draws the chart. DrawTheGraph computes the Y range, derives
' pixels-per-unit scales and moves the Graphics origin to data point (0, 0). PlotAxes, the series
' loop, PlotLabels and PlotYseriesKey then all draw in those translated pixel coordinates, and the
' scales and offsets stay readable afterwards.
Imports System.Drawing.Drawing2D
Imports System.Drawing

''' <summary>
''' Holds one chart's settings and data; a new instance is needed per chart because the series
''' counter in Yarray is never reset.
''' </summary>
Friend Class cPlot1X_nY

    '****** Properties and methods *******
    'WriteOnly Property WidthX As Single
    'WriteOnly Property HeightY As Single
    'WriteOnly Property BorderX As Double: The clear area at both sides of the plot expressed as fraction of Width
    'WriteOnly Property BorderY As Double: The clear area at bottom and top of the plot expressed as fraction of Height
    'WriteOnly Property LabelX As String: WriteOnly Property LabelY As String: WriteOnly Property PlotTitle As String
    'Sub Yarray(ByRef yValues() As Double) (You can call this with multiple different Yarrays)
    'WriteOnly Property PlotTheOrigin As Boolean: Makes the plot start with Xmin at Cartesian coords 0,0 (or Xmax if Xmax < origin)
    'Sub DrawTheGraph(): Does as the name says

    'These variables should probably be moved to one or more inherited classes (derived):
    Private mPlotObject As Graphics
    ''' <summary>
    ''' Pixel width and height of the drawing area; they set the scales, the circle and cross size,
    ''' and where labels and the key go.
    ''' </summary>
    Private mPlotW As Single
    Private mPlotH As Single
    ''' <summary>
    ''' Shared X values; segments join consecutive indices, so index order is drawing order and the
    ''' values need not be sorted.
    ''' </summary>
    Private mXarray() As Double
    ''' <summary>
    ''' Indexed as (X index, series number); series use columns 1 to YLIMIT and column 0 stays
    ''' unused.
    ''' </summary>
    Private mYPlotArray(,) As Double 'Container for Y array data to be plotted
    ''' <summary>
    ''' Indexed by series number, so series n is drawn with mPens(n); slot 0 is never filled.
    ''' </summary>
    Private mPens() As Pen
    ''' <summary>
    ''' Number of series stored by Yarray so far; it bounds every loop over series.
    ''' </summary>
    Private mYcount As Short
    ''' <summary>
    ''' First X index that starts a line segment, set to 1 in New.
    ''' </summary>
    Private mXYarrayPlotBound As Short

    ''' <summary>
    ''' Border fractions are applied on both sides, so 0.1 leaves 80% of the width or height for
    ''' data.
    ''' </summary>
    Private mBorderX As Double
    Private mBorderY As Double
    Private mYtop As Double 'Cartesian coord at y=0
    Private mXleft As Double 'Cartesian coord at Xmin
    Private mXright As Double 'Cartesian coord at Xmax
    Private mYbottom As Double 'Cartesian coord at ymin
    ''' <summary>
    ''' X data range, widened to include 0 when mPlotOrigin is set.
    ''' </summary>
    Private mMaximumX As Double
    Private mMinimumX As Double

    Private mMaximumY As Double
    Private mMinimumY As Double
    Private mXUpperBound As Double
    Private mXLowerBound As Double
    ''' <summary>
    ''' The Y bounds take effect only when their Have flag is set, and they can only widen the data
    ''' range.
    ''' </summary>
    Private mYUpperBound As Double
    Private mYLowerBound As Double
    Private mHaveYUpperBound As Boolean
    Private mHaveYLowerBound As Boolean
    ''' <summary>
    ''' Tagged points: a two-dimensional array whose columns 1 and 2 are read as coordinates.
    ''' </summary>
    Private mPointsToPlot(,) As Double
    Private mHavePointsToPlot As Boolean
    Private mPlotOrigin As Boolean

    Private mScaleX As Double
    Private mScaleY As Double
    Private mOffSetX As Double
    Private mOffsetY As Double
    Private mFontSizeTitle As Single
    Private mFontSizeX As Single
    Private mFontSizeY As Single
    Private mFontTitle As String
    Private mFontX As String
    Private mFontY As String
    Private mFontBoldTitle As Boolean
    Private mFontBoldX As Boolean
    Private mFontBoldY As Boolean
    ''' <summary>
    ''' When False, tagged points swap their two coordinate columns and the axis labels are not
    ''' drawn.
    ''' </summary>
    Private mPlotVertY As Boolean
    ''' <summary>
    ''' Intervals are derived in data units by GetTickInterval; the TickNumber fields are the
    ''' requested tick counts.
    ''' </summary>
    Private mTickIntervalPrimaryX As Double
    Private mTickIntervalSecondaryX As Double
    Private mTickNumberPrimaryX As Double
    Private mTickNumberSecondaryX As Double
    Private mTickIntervalPrimaryY As Double
    Private mTickIntervalSecondaryY As Double
    Private mTickNumberPrimaryY As Double
    Private mTickNumberSecondaryY As Double
    Private mPlotTicksPrimaryX As Boolean
    Private mPlotTicksSecondaryX As Boolean
    Private mPlotTicksPrimaryY As Boolean
    Private mPlotTicksSecondaryY As Boolean
    Private mHaveXdata As Boolean
    Private mDrawLines As Boolean
    Private mDrawCircles As Boolean
    Private mXaxis As Boolean
    Private mYaxis As Boolean
    Private mPrintDataValues As Boolean
    Private mLabelTitle As String
    Private mLabelX As String
    Private mLabelY As String

    ''' <summary>
    ''' Maximum number of series, matching pens 1 to 10.
    ''' </summary>
    Private Const YLIMIT As Short = 10
    Private Const mPi As Single = 3.14159

    ''' <summary>
    ''' Key text for each series, indexed by series number from 1.
    ''' </summary>
    Private mKeyArray() As String
    ''' <summary>
    ''' Key position as fractions of plot width and height, measured from the top-left corner of the
    ''' whole drawing area.
    ''' </summary>
    Private mKeyLeft As Double
    Private mKeyTop As Double

    Private mMaxYaxisYcoord As Double

    ''' <summary>
    ''' Sets defaults: ten pen colours, lines on, both axes on, 8-point Arial, origin included and
    ''' ticks off.
    ''' </summary>
    Public Sub New()
        Dim PenWidth As Single
        Debug.Print("cXYplot1X initialized at " & Now)
        mXYarrayPlotBound = 1
        PenWidth = 1 'If you change PenWidth then circles with large radius are not perfectly circular
        ' ReDim to 10 gives indices 0 to 10, so the ten pens fill 1 to 10 and slot 0 stays
        ' Nothing.
        ReDim mPens(10)
        mPens(1) = New System.Drawing.Pen(Color.Black, PenWidth)
        mPens(2) = New System.Drawing.Pen(Color.Red, PenWidth)
        mPens(3) = New System.Drawing.Pen(Color.Blue, PenWidth)
        mPens(4) = New System.Drawing.Pen(Color.Magenta, PenWidth)
        mPens(5) = New System.Drawing.Pen(Color.Lime, PenWidth)
        mPens(6) = New System.Drawing.Pen(Color.Cyan, PenWidth)
        mPens(7) = New System.Drawing.Pen(Color.Yellow, PenWidth)
        mPens(8) = New System.Drawing.Pen(Color.LightGray, PenWidth)
        mPens(9) = New System.Drawing.Pen(Color.LightBlue, PenWidth)
        mPens(10) = New System.Drawing.Pen(Color.LightGreen, PenWidth)
        mDrawLines = True
        mXaxis = True : mYaxis = True
        mFontSizeTitle = 8 : mFontSizeX = 8 : mFontSizeY = 8
        mFontTitle = "arial" : mFontX = "arial" : mFontY = "arial"
        mFontBoldTitle = False : mFontBoldX = False : mFontBoldY = False
        mPlotVertY = True
        mPlotOrigin = True 'The plot starts at coords 0,0
        'Ticks
        mPlotTicksPrimaryX = False : mTickNumberPrimaryX = 6
        mPlotTicksSecondaryX = False : mTickNumberSecondaryX = 4
        mPlotTicksPrimaryY = False : mTickNumberPrimaryY = 6
        mPlotTicksSecondaryY = False : mTickNumberSecondaryY = 4

    End Sub
    ''' <summary>
    ''' The four read-only values are valid after DrawTheGraph: pixel x = OffsetX + ScaleX * x and
    ''' pixel y = OffsetY - ScaleY * y in untranslated coordinates.
    ''' </summary>
    Public ReadOnly Property ScaleX() As Double
        Get
            Return mScaleX
        End Get
    End Property
    Public ReadOnly Property ScaleY() As Double
        Get
            Return mScaleY
        End Get
    End Property
    Public ReadOnly Property OffsetX() As Double
        Get
            Return mOffSetX
        End Get
    End Property
    Public ReadOnly Property OffsetY() As Double
        Get
            Return mOffsetY
        End Get
    End Property
    ''' <summary>
    ''' Must be set before DrawTheGraph; the drawing adds a translation and changes the smoothing
    ''' and text modes on this Graphics and does not restore them.
    ''' </summary>
    Public WriteOnly Property PlotObject As Graphics
        Set(value As Graphics)
            mPlotObject = value
        End Set
    End Property
    Public WriteOnly Property WidthX As Single
        Set(value As Single)
            mPlotW = value
        End Set
    End Property
    Public WriteOnly Property HeightY As Single
        Set(value As Single)
            mPlotH = value
        End Set
    End Property
    'axes
    Public WriteOnly Property PlotTheOrigin As Boolean
        Set(value As Boolean)
            mPlotOrigin = value
        End Set
    End Property
    ''' <summary>
    ''' Example: width 600 and BorderX 0.1 leave 60 pixels clear on each side.
    ''' </summary>
    Public WriteOnly Property BorderX As Double
        Set(value As Double)
            mBorderX = value
        End Set
    End Property
    Public WriteOnly Property BorderY As Double
        Set(value As Double)
            mBorderY = value
        End Set
    End Property
    Public WriteOnly Property PlotTitle As String
        Set(value As String)
            mLabelTitle = value
        End Set
    End Property
    Public WriteOnly Property LabelX As String
        Set(value As String)
            mLabelX = value
        End Set
    End Property
    Public WriteOnly Property LabelY As String
        Set(value As String)
            mLabelY = value
        End Set
    End Property
    Public WriteOnly Property DrawLines As Boolean
        Set(value As Boolean)
            mDrawLines = value
        End Set
    End Property
    Public WriteOnly Property DrawCircles As Boolean
        Set(value As Boolean)
            mDrawCircles = value
        End Set
    End Property
    Public WriteOnly Property Xaxis As Boolean
        Set(value As Boolean)
            mXaxis = value
        End Set
    End Property
    ''' <summary>
    ''' GetXrange reads this when Xarray is assigned, so it must be set before Xarray for X tick
    ''' intervals to be computed.
    ''' </summary>
    Public WriteOnly Property XaxisPlotTicksPrimary As Boolean
        Set(value As Boolean)
            mPlotTicksPrimaryX = value
        End Set
    End Property
    ''' <summary>
    ''' The Short count is stored into a Double field and passed to GetTickInterval later.
    ''' </summary>
    Public WriteOnly Property XaxisNumberTicksPrimary As Short
        Set(value As Short)
            mTickNumberPrimaryX = value
        End Set
    End Property
    Public WriteOnly Property XaxisPlotTicksSecondary As Boolean
        Set(value As Boolean)
            mPlotTicksSecondaryX = value
        End Set
    End Property
    Public WriteOnly Property XaxisNumberTicksSecondary As Short
        Set(value As Short)
            mTickNumberSecondaryX = value
        End Set
    End Property
    Public WriteOnly Property Yaxis As Boolean
        Set(value As Boolean)
            mYaxis = value
        End Set
    End Property
    Public WriteOnly Property YaxisPlotTicksPrimary As Boolean
        Set(value As Boolean)
            mPlotTicksPrimaryY = value
        End Set
    End Property
    Public WriteOnly Property YaxisNumberTicksPrimary As Short
        Set(value As Short)
            mTickNumberPrimaryY = value
        End Set
    End Property
    Public WriteOnly Property YaxisPlotTicksSecondary As Boolean
        Set(value As Boolean)
            mPlotTicksSecondaryY = value
        End Set
    End Property
    Public WriteOnly Property YaxisNumberTicksSecondary As Short
        Set(value As Short)
            mTickNumberSecondaryY = value
        End Set
    End Property
    Public WriteOnly Property XUpperBound As Double
        Set(value As Double)
            mXUpperBound = value
        End Set
    End Property
    Public WriteOnly Property XLowerBound As Double
        Set(value As Double)
            mXLowerBound = value
        End Set
    End Property
    ''' <summary>
    ''' Setting either Y bound also sets its flag; a bound inside the data range is ignored.
    ''' </summary>
    Public WriteOnly Property YUpperBound As Double
        Set(value As Double)
            mYUpperBound = value
            mHaveYUpperBound = True
        End Set
    End Property
    Public WriteOnly Property YLowerBound As Double
        Set(value As Double)
            mYLowerBound = value
            mHaveYLowerBound = True
        End Set
    End Property
    Public WriteOnly Property FontSizeTitle As Single
        Set(value As Single)
            mFontSizeTitle = value
        End Set
    End Property
    Public WriteOnly Property FontSizeX As Single
        Set(value As Single)
            mFontSizeX = value
        End Set
    End Property
    Public WriteOnly Property FontSizeY As Single
        Set(value As Single)
            mFontSizeY = value
        End Set
    End Property
    Public WriteOnly Property FontTitle As String
        Set(value As String)
            mFontTitle = value
        End Set
    End Property
    Public WriteOnly Property FontX As String
        Set(value As String)
            mFontX = value
        End Set
    End Property
    Public WriteOnly Property FontY As String
        Set(value As String)
            mFontY = value
        End Set
    End Property
    Public WriteOnly Property FontBoldTitle As Boolean
        Set(value As Boolean)
            mFontBoldTitle = value
        End Set
    End Property
    Public WriteOnly Property FontBoldX As Boolean
        Set(value As Boolean)
            mFontBoldX = value
        End Set
    End Property
    Public WriteOnly Property FontBoldY As Boolean
        Set(value As Boolean)
            mFontBoldY = value
        End Set
    End Property
    Public WriteOnly Property PlotYvertical As Boolean
        Set(value As Boolean)
            mPlotVertY = value
        End Set
    End Property
    Public WriteOnly Property PrintDataValues As Boolean
        Set(value As Boolean)
            mPrintDataValues = value
        End Set
    End Property
    Public WriteOnly Property KeyLeft As Double
        Set(value As Double)
            mKeyLeft = value
        End Set
    End Property
    Public WriteOnly Property KeyTop As Double
        Set(value As Double)
            mKeyTop = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning any array switches on drawing of tagged crosses; the array must be two-dimensional
    ''' with at least columns 1 and 2.
    ''' </summary>
    Public WriteOnly Property PointsToPlot As Array
        Set(value As Array)
            mPointsToPlot = value
            mHavePointsToPlot = True
        End Set
    End Property
    ''' <summary>
    ''' Assigning X data immediately computes the X range and tick spacing, and only a nonzero range
    ''' enables Yarray.
    ''' </summary>
    Public WriteOnly Property Xarray As Array
        Set(value As Array)
            mXarray = value
            GetXrange()
        End Set
    End Property
    ''' <summary>
    ''' Optional; without it the key drawing fails and its exception is swallowed in PlotGraphAll.
    ''' </summary>
    Public WriteOnly Property KeyForYarrays As Array
        Set(value As Array)
            mKeyArray = value
        End Set
    End Property

    ''' <summary>
    ''' Stores one series as the next column of mYPlotArray; call it once per series, after Xarray,
    ''' at most YLIMIT times.
    ''' </summary>
    Public Sub Yarray(ByRef yValues() As Double)
        ' A Static local in an instance method keeps its count per instance across calls and is
        ' never reset, so it numbers the series 1, 2, 3 and so on.
        Static en As Short
        Dim en2 As Short
        'Data for the ordinate
        'Get the XY array values
        'You can call this routine for every Yarray
        If mHaveXdata = False Then
            MsgBox("cGraphPlotter.Yarray; you must supply X array data first", MsgBoxStyle.Critical, "ERROR")
        Else
            ' Checked before incrementing, so the eleventh call is refused and the ten stored
            ' series are kept.
            If en >= YLIMIT Then
                MsgBox("cGraphplotter.Yarray: Upper limit of Yarrays exceeded", MsgBoxStyle.Critical, "ERROR")
                Exit Sub
            End If
            en = en + 1
            mYcount = en
            ' The storage is allocated only on the first call, sized from the current X array; its
            ' row count is fixed for later series.
            If en = 1 Then
                If en < YLIMIT Then
                    ReDim mYPlotArray(UBound(mXarray), YLIMIT)
                Else
                    MsgBox("cGraphplotter.Yarray: Upper limit of Yarrays exceeded", MsgBoxStyle.Critical, "ERROR")
                    Exit Sub
                End If
            End If
            ' Copies yValues at the same indices as X, so yValues must reach at least UBound of
            ' the X array.
            For en2 = LBound(mXarray) To UBound(mXarray)
                mYPlotArray(en2, en) = yValues(en2)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Draws everything from the data and settings stored so far.
    ''' </summary>
    Public Sub DrawTheGraph()
        'Procedure called by the user to plot the graph
        PlotGraphAll(mYcount)
    End Sub
    ''' <summary>
    ''' Finds the smallest and largest X, optionally derives tick intervals, and then widens the
    ''' range to include the origin.
    ''' </summary>
    Private Sub GetXrange()
        Dim i As Short
        Dim tempX As Double
        Dim tempTick As Double
        Dim XRange As Double

        mMinimumX = mXarray(LBound(mXarray))
        mMaximumX = mMinimumX
        For i = LBound(mXarray) + 1 To UBound(mXarray)
            tempX = mXarray(i)
            If tempX < mMinimumX Then mMinimumX = tempX
            If tempX > mMaximumX Then mMaximumX = tempX
        Next
        If mPlotTicksPrimaryX Then
            ' Uses the endpoint with the larger magnitude; for X from -3 to 47 the interval is
            ' based on 47.
            If System.Math.Abs(mMinimumX) < System.Math.Abs(mMaximumX) Then
                tempTick = mMaximumX
            Else
                tempTick = mMinimumX
            End If
            'Tick spacing does not use PlotBorderX
            mTickIntervalPrimaryX = GetTickInterval(tempTick, mTickNumberPrimaryX)
            ' The secondary interval divides one primary interval into about the requested number
            ' of parts, for example 10 into steps of 2.5.
            mTickIntervalSecondaryX = GetTickInterval(mTickIntervalPrimaryX, mTickNumberSecondaryX)
        End If
        ' Example: X from 2 to 10 becomes 0 to 10, so the axis starts at the origin.
        If mPlotOrigin Then
            If mMaximumX < 0 Then mMaximumX = 0
            If mMinimumX > 0 Then mMinimumX = 0
        End If
        XRange = mMaximumX - mMinimumX
        ' A single X value, or all X values equal with the origin off, gives a zero range and
        ' leaves mHaveXdata unset.
        If XRange <= 0 Then
            MsgBox("cGraphPlotter.SetXscale; X range <= zero", MsgBoxStyle.Critical, "ERROR")
        Else
            mHaveXdata = True
        End If

    End Sub
    ''' <summary>
    ''' Same steps as GetXrange for the first Ycount series, with the optional Y bounds applied and
    ''' errors reported through Ploterror.
    ''' </summary>
    Private Sub GetYrange(ByRef Ycount As Short, ByRef Ploterror As Boolean)
        Dim Yref As Short
        Dim yval As Short
        Dim tempY As Double
        Dim tempTick As Double
        Dim YRange As Double
        'Establish the maximum and minimum Y data values before proceeding. Done every time, since a call might change values
        mMinimumY = mYPlotArray(UBound(mYPlotArray), 1)
        mMaximumY = mYPlotArray(UBound(mYPlotArray), 1)

        For yval = LBound(mXarray) To UBound(mXarray)
            For Yref = 1 To Ycount
                tempY = mYPlotArray(yval, Yref)
                If tempY < mMinimumY Then mMinimumY = tempY
                If tempY > mMaximumY Then mMaximumY = tempY
            Next
        Next
        'Possibility to force any desired Y range by specifying YUpperBound, YLowerBound
        If mHaveYUpperBound Then
            If mYUpperBound > mMaximumY Then mMaximumY = mYUpperBound
        End If
        If mHaveYLowerBound Then
            If mYLowerBound < mMinimumY Then mMinimumY = mYLowerBound
        End If
        If mPlotTicksPrimaryY Then
            If System.Math.Abs(mMinimumY) < System.Math.Abs(mMaximumY) Then
                tempTick = mMaximumY
            Else
                tempTick = mMinimumY
            End If
            'Tick spacing does not use mBorderY
            mTickIntervalPrimaryY = GetTickInterval(tempTick, mTickNumberPrimaryY)
            mTickIntervalSecondaryY = GetTickInterval(mTickIntervalPrimaryY, mTickNumberSecondaryY)
        End If
        If mPlotOrigin Then
            If mMaximumY < 0 Then mMaximumY = 0
            If mMinimumY > 0 Then mMinimumY = 0
        End If
        YRange = mMaximumY - mMinimumY
        If YRange <= 0 Then
            Ploterror = True
            MsgBox("cGraphplotter.SetYscale; y range <=0", MsgBoxStyle.Critical, "ERROR")
        End If
    End Sub

    ''' <summary>
    ''' Computes the scales and origin, translates the Graphics, then draws the axes, series, tagged
    ''' points, labels and key, in that order.
    ''' </summary>
    Private Sub PlotGraphAll(ByRef Ycount As Short)
        'Ycount is the count of the totality of data sets passed on to this class, since Yarray is called repeatedly
        Dim Yref As Short, Xref As Short, Ploterror As Boolean
        Dim xCurrent As Integer, yCurrent As Integer, xNext As Integer, yNext As Integer
        Dim xWhole As Integer, yWhole As Integer
        'Variables pertaining to specific types of plot
        Dim xSpacing As Single
        Dim CircleContext As SolidBrush
        Dim CircleDiameter As Single
        Dim TextFont As Font = New Font("Arial", 10, FontStyle.Regular)
        Dim blackBrush As New SolidBrush(Color.Black)
        Dim CrossPen As Pen
        Dim LineContext As Pen
        Dim XaxisPen As Pen

        CrossPen = New Pen(Color.DarkGray, 2)
        CircleContext = New SolidBrush(Color.DarkGray)
        LineContext = New Pen(Color.DarkGray, 2)
        'Arrowhead pen
        XaxisPen = New Pen(Color.Black, 2)
        XaxisPen.StartCap = LineCap.ArrowAnchor

        'Set plot size and dimensions
        xWhole = CInt(mPlotW)
        yWhole = CInt(mPlotH)
        ' One hundredth of the width, used as the circle radius and the cross arm length; width
        ' 600 gives 6 pixels.
        xSpacing = xWhole / 100
        CircleDiameter = 2 * xSpacing
        'Set scale of Y axis and x axis, and determine origin and axes' position
        Call GetYrange(mYcount, Ploterror)
        'Set the origin so that the plot region dimensions are sure not to surpass the whole class dimensions
        'PlotLeft is at Xmin. PlotYtop is at value Y = 0.
        Dim SpanX As Double, SpanY As Double, xVal As Double, Yval As Double

        ' Stops before any scale is computed, so ScaleX and the other outputs keep their previous
        ' values.
        If Ploterror = True Then
            TextFont.Dispose() : blackBrush.Dispose() : CrossPen.Dispose() : CircleContext.Dispose() : LineContext.Dispose() : XaxisPen.Dispose()
            Exit Sub
        End If
        SpanX = mMaximumX - mMinimumX
        SpanY = mMaximumY - mMinimumY
        ' Pixels per data unit; width 600, BorderX 0.1 and X from 0 to 10 give 600*0.8/10 = 48.
        xVal = xWhole * (1 - 2 * mBorderX) / SpanX
        Yval = yWhole * (1 - 2 * mBorderY) / SpanY

        ' Pixel column of X = 0: 60 - 48*0 = 60 in that example, with mXright = 540 mirrored from
        ' the right edge.
        mXleft = xWhole * mBorderX - xVal * mMinimumX
        mXright = xWhole - mXleft
        ' mYtop is the pixel row of Y = 0, found the same way as mXleft but from the top using the
        ' largest Y.
        mYtop = yWhole * mBorderY + Yval * mMaximumY
        mYbottom = yWhole - mYtop
        'THICK CLASS FEATURE
        mScaleX = xVal
        mScaleY = Yval
        mOffSetX = mXleft
        mOffsetY = mYtop
        ' After this, data (x, y) is drawn at (xVal*x, -Yval*y), and every later drawing step
        ' relies on this origin.
        mPlotObject.TranslateTransform(mXleft, mYtop)
        mPlotObject.InterpolationMode = InterpolationMode.HighQualityBicubic
        mPlotObject.SmoothingMode = SmoothingMode.AntiAlias
        mPlotObject.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        Call PlotAxes(xWhole, yWhole, xVal, Yval)

        With mPlotObject
            'En esto que sigue se plotea una grafica múltiple de todos los arrays Y

            For Xref = mXYarrayPlotBound To UBound(mXarray) - 1
                For Yref = 1 To Ycount
                    'X, Y values in pixels of where to start drawing and of where to finish drawing
                    xCurrent = CInt(xVal * mXarray(Xref))
                    yCurrent = CInt(-Yval * mYPlotArray(Xref, Yref))
                    xNext = CInt(xVal * mXarray(Xref + 1))
                    yNext = CInt(-Yval * mYPlotArray(Xref + 1, Yref))
                    If mPrintDataValues Then
                        ' The last point's label is drawn only on the final segment, since that
                        ' point never starts a segment.
                        .DrawString(mXarray(Xref) & ", " & mYPlotArray(Xref, Yref), TextFont, blackBrush, xCurrent, yCurrent)
                        If Xref = UBound(mXarray) - 1 Then
                            .DrawString(mXarray(Xref + 1) & ", " & mYPlotArray(Xref + 1, Yref), TextFont, blackBrush, xNext, yNext)
                        End If
                    End If
                    If mDrawLines Then
                        .DrawLine(mPens(Yref), xCurrent, yCurrent, xNext, yNext)
                    End If
                    If mDrawCircles Then
                        ' Offsetting by the radius centres the circle of diameter CircleDiameter
                        ' on the point.
                        .DrawEllipse(mPens(Yref), xCurrent - xSpacing, yCurrent - xSpacing, CircleDiameter, CircleDiameter)
                        'This is to prevent the last point from vanishing under the x vertical line or x axis when the last point is plotted
                        If Xref = UBound(mXarray) - 1 Then
                            .DrawEllipse(mPens(Yref), xNext - xSpacing, yNext - xSpacing, CircleDiameter, CircleDiameter)
                        End If
                    End If
                Next
            Next

            ' Each tagged point gets a dark grey cross.
            If mHavePointsToPlot Then  'Tagged points
                'mPointsToPlot comes in the form of index, time, channel of peak, purity, collapse, overlap
                For Xref = LBound(mPointsToPlot) To UBound(mPointsToPlot)
                    ' Column 1 is X and column 2 is Y when mPlotVertY is set; otherwise the two
                    ' are swapped.
                    If mPlotVertY Then
                        xCurrent = CInt(xVal * mPointsToPlot(Xref, 1))
                        yCurrent = CInt(-Yval * mPointsToPlot(Xref, 2))
                    Else
                        yCurrent = CInt(-Yval * mPointsToPlot(Xref, 1))
                        xCurrent = CInt(xVal * mPointsToPlot(Xref, 2))
                    End If
                    If Not IsNothing(mPointsToPlot(Xref, 1)) Then
                        Dim crossLength As Single
                        .DrawLine(CrossPen, xCurrent + xSpacing, yCurrent, xCurrent - xSpacing, yCurrent)
                        ' Yval/Yval is 1, so the vertical arm is as long as the horizontal one,
                        ' xSpacing.
                        crossLength = CSng(System.Math.Abs(xSpacing * Yval / Yval))
                        .DrawLine(CrossPen, xCurrent, yCurrent + crossLength, xCurrent, yCurrent - crossLength)
                    End If
                Next
            End If
        End With
        PlotLabels()
        Try
            ' Any exception from the key, such as a missing or short key array, is discarded so
            ' the rest of the chart stays drawn.
            PlotYseriesKey(xVal, Yval)
        Catch ex As Exception

        End Try
        TextFont.Dispose() : blackBrush.Dispose() : CrossPen.Dispose() : CircleContext.Dispose() : LineContext.Dispose() : XaxisPen.Dispose()

    End Sub
    ''' <summary>
    ''' Works in the translated coordinates, so 0 is the data origin; skaleX and skaleY are pixels
    ''' per data unit.
    ''' </summary>
    Private Sub PlotAxes(ByVal wid As Single, ByVal hgt As Single, ByVal skaleX As Double, ByVal skaleY As Double)
        'Plotting the two XY axes or just the origin, with ticks if required
        Dim TextFont As Font = New Font("Arial", mFontSizeX, FontStyle.Regular)
        Dim blackBrush As New SolidBrush(Color.Black)
        Dim redBrush As New SolidBrush(Color.Red)
        Dim grayBrush As New SolidBrush(Color.DarkGray)
        Dim lightGrayPen As Pen = New Pen(Color.LightGray, 2)
        Dim XaxisPen As Pen = New Pen(Color.Black, 2)
        Dim lidx As Single, lidxZ As Single
        Dim textHeight As Single = TextFont.GetHeight
        ' Length unit for minor tick marks, 1/150 of the height.
        Dim TickeyX As Single = hgt / 150
        Dim sizeText As SizeF = Me.mPlotObject.MeasureString("Text of your prompt", TextFont)
        Dim i As Short, j As Short
        Dim TickLabel As String
        Dim tickNumber0X As Integer, tickNumber1X As Integer
        Dim tickNumber0Y As Integer, tickNumber1Y As Integer
        Dim XaxisLinesX As Single

        If mXaxis Then
            'Plot the x axis
            If mPlotTicksPrimaryX Then
                ' Tick indices run from the rounded minimum to one past the rounded maximum; X
                ' from 0 to 47 with interval 10 gives 0 to 6, so gridlines reach 60.
                tickNumber0X = CInt(mMinimumX / mTickIntervalPrimaryX)
                tickNumber1X = CInt(mMaximumX / mTickIntervalPrimaryX) + 1
                tickNumber0Y = CInt(mMinimumY / mTickIntervalPrimaryY)
                tickNumber1Y = CInt(mMaximumY / mTickIntervalPrimaryY) + 1
                'Plot the major (primary) ticks (labels) and the primary tick gridlines
                For i = tickNumber0X To tickNumber1X
                    ' Each vertical gridline spans the Y tick range, and its value label is
                    ' centred under the line's lower end.
                    lidx = CSng((skaleX * i) * mTickIntervalPrimaryX)
                    lidxZ = CSng(-skaleY * (mTickIntervalPrimaryY) * tickNumber0Y)
                    Dim lidxZ1 As Single
                    lidxZ1 = CSng(-skaleY * (mTickIntervalPrimaryY) * tickNumber1Y)
                    mPlotObject.DrawLine(Pens.LightGray, lidx, lidxZ, lidx, lidxZ1)
                    TickLabel = CStr(i * mTickIntervalPrimaryX)
                    sizeText = mPlotObject.MeasureString(TickLabel, TextFont)
                    mPlotObject.DrawString(TickLabel, TextFont, blackBrush, lidx - sizeText.Width / 2, lidxZ + textHeight / 2)
                Next i
                If mPlotTicksSecondaryX Then
                    'Create the minor (secondary) ticks between the primary ticks, must begin and end with a primary tick
                    For i = tickNumber0X To tickNumber1X - 1
                        For j = 1 To CInt(mTickIntervalPrimaryX / mTickIntervalSecondaryX)
                            XaxisLinesX = CSng(skaleX * (i * mTickIntervalPrimaryX + j * mTickIntervalSecondaryX))
                            mPlotObject.DrawLine(Pens.LightGray, XaxisLinesX, 0, XaxisLinesX, 2 * TickeyX)
                        Next
                    Next
                End If

            Else 'Plot only X axis
                ' Without ticks only a plain axis along Y = 0 is drawn, spanning the X data range.
                If mMinimumX < 0 Then
                    mPlotObject.DrawLine(Pens.Black, CSng(skaleX * mMinimumX), 0, CSng(skaleX * mMaximumX), 0)
                Else
                    mPlotObject.DrawLine(Pens.Black, 0, 0, CSng(skaleX * mMaximumX), 0)
                End If
            End If
        End If 'Finished drawing X axis

        If mYaxis Then
            'Plot the y axis
            If mPlotTicksPrimaryY Then
                'Need major ticks
                If mTickIntervalPrimaryX <> 0 Then
                    tickNumber0X = CInt(mMinimumX / mTickIntervalPrimaryX)
                    tickNumber1X = CInt(mMaximumX / mTickIntervalPrimaryX) + 1
                End If
                tickNumber0Y = CInt(mMinimumY / mTickIntervalPrimaryY)
                tickNumber1Y = CInt(mMaximumY / mTickIntervalPrimaryY) + 1
                'Plot the major (primary) ticks (labels) and the primary tick gridlines
                For i = tickNumber0Y To tickNumber1Y
                    lidxZ = CSng((-i) * skaleY * (mTickIntervalPrimaryY))
                    Dim lidx1 As Single
                    If mTickIntervalPrimaryX <> 0 Then
                        lidx = CSng(skaleX * (mTickIntervalPrimaryX) * tickNumber0X)
                        lidx1 = CSng(skaleX * (mTickIntervalPrimaryX) * tickNumber1X)
                    Else
                        lidx = CSng(skaleX * mMinimumX)
                        lidx1 = CSng(skaleX * mMaximumX)
                    End If
                    mPlotObject.DrawLine(Pens.LightGray, lidx, lidxZ, lidx1, lidxZ)
                    TickLabel = CStr(i * mTickIntervalPrimaryY)
                    sizeText = mPlotObject.MeasureString(TickLabel, TextFont)
                    ' Value labels sit just left of the leftmost gridline and are vertically
                    ' centred on it.
                    mPlotObject.DrawString(TickLabel, TextFont, blackBrush, lidx - sizeText.Width - 2, lidxZ - sizeText.Height / 2)
                Next i
                mMaxYaxisYcoord = lidxZ
                If mPlotTicksSecondaryY Then
                    ' Rescaled to wid/150 so the Y minor marks match the X ones in proportion to
                    ' width.
                    TickeyX = TickeyX * wid / hgt
                    'Create the minor (secondary) ticks between the primary ticks, must begin and end with a primary tick
                    For i = tickNumber0Y To tickNumber1Y - 1
                        For j = 1 To CShort(mTickIntervalPrimaryY / mTickIntervalSecondaryY)
                            XaxisLinesX = CSng(-skaleY * (i * mTickIntervalPrimaryY + j * mTickIntervalSecondaryY))
                            mPlotObject.DrawLine(Pens.LightGray, 0, XaxisLinesX, 2 * TickeyX, XaxisLinesX)
                        Next
                    Next
                End If
            Else 'Plot only a Y axis, not a set of YY axes
                ' Plain Y axis along X = 0 from the top of the Y range down to its bottom, or to
                ' the origin when the minimum is not negative.
                If mMinimumY < 0 Then
                    mPlotObject.DrawLine(Pens.Black, 0, -CSng(skaleY * mMaximumY), 0, -CSng(skaleY * mMinimumY))
                Else
                    mPlotObject.DrawLine(Pens.Black, 0, -CSng(skaleY * mMaximumY), 0, 0)
                End If
                mMaxYaxisYcoord = mMaximumY
            End If
        End If 'Finished drawing y axis
        TextFont.Dispose() : blackBrush.Dispose() : redBrush.Dispose() : grayBrush.Dispose()
        lightGrayPen.Dispose() : XaxisPen.Dispose()

    End Sub
    ' Draw the graph's labels
    Private Sub PlotLabels()
        ' Positions are in translated coordinates, so -mXleft and -mYtop are the left and top
        ' edges of the drawing area.
        Dim titleFont As Font, xAxisFont As Font, yAxisFont As Font
        Dim textSize As SizeF
        Dim textLeft As Single, textTop As Single

        With mPlotObject
            'Title
            If mFontBoldTitle Then
                titleFont = New Font(mFontTitle, mFontSizeTitle, FontStyle.Bold)
            Else
                titleFont = New Font(mFontTitle, mFontSizeTitle, FontStyle.Regular)
            End If
            If Len(mLabelTitle) > 0 Then
                textSize = mPlotObject.MeasureString(mLabelTitle, titleFont).ToSize()
            End If
            ' Since mXright = xWhole - mXleft, this equals xWhole/2 - mXleft - width/2, which
            ' centres the title across the full width.
            textLeft = CSng(((-mXleft) + mXright - textSize.Width) / 2)
            ' The title sits one text height below the top edge.
            textTop = CSng(-mYtop + textSize.Height)
            .DrawString(mLabelTitle, titleFont, Brushes.Black, textLeft, textTop)
            'X
            If mFontBoldX Then
                xAxisFont = New Font(mFontX, mFontSizeX, FontStyle.Bold)
            Else
                xAxisFont = New Font(mFontX, mFontSizeX, FontStyle.Regular)
            End If
            If Len(mLabelX) > 0 Then
                textSize = mPlotObject.MeasureString(mLabelX, xAxisFont).ToSize()
            End If
            If mPlotVertY Then
                textLeft = CSng(((-mXleft) + mXright - textSize.Width) / 2)
                ' mYbottom is the bottom edge in translated coordinates, so the X label sits 1.5
                ' text heights above it.
                textTop = CSng(mYbottom - (1.5 * textSize.Height))
                .DrawString(mLabelX, xAxisFont, Brushes.Black, textLeft, textTop)
            End If
            'Y
            If mFontBoldY Then
                yAxisFont = New Font(mFontY, mFontSizeY, FontStyle.Bold)
            Else
                yAxisFont = New Font(mFontY, mFontSizeY, FontStyle.Regular)
            End If
            If Len(mLabelY) > 0 Then
                textSize = mPlotObject.MeasureString(mLabelY, yAxisFont).ToSize()
            End If
            If mPlotVertY Then
                ' After rotating by -90 degrees, a point (a, b) lands at (b, -a), so drawing at
                ' (-textLeft, textTop) puts the text near the left edge, centred vertically and
                ' reading upward.
                textLeft = CSng(((-mYtop) + mYbottom + textSize.Width) / 2)
                textTop = CSng((-mXleft) + (textSize.Height / 3))
                .RotateTransform(-90)
                .DrawString(mLabelY, yAxisFont, Brushes.Black, -textLeft, textTop)
                ' The rotation is undone so the key is drawn upright.
                .RotateTransform(90)
            End If
        End With
        titleFont.Dispose() : xAxisFont.Dispose() : yAxisFont.Dispose()
    End Sub
    ''' <summary>
    ''' Picks a tidy tick step near AxisRangeMax/NumberOfTicks: 47 with 6 ticks gives 7.83, which
    ''' reduces to 0.783, is rounded to 1 and scaled back to 10.
    ''' </summary>
    Private Function GetTickInterval(ByRef AxisRangeMax As Double, Optional ByRef NumberOfTicks As Short = 6) As Double
        Dim tickBase As Double
        Dim tickNumber As Double
        Dim tickRange As Double
        Dim Multiplier As Double
        Dim tickRangeLow As Double, tickRangeHigh As Double
        Dim i As Short
        Dim r() As Double
        'We reduce the range of the axis to 1-10 by diving the range by a suitable multiple of ten.
        AxisRangeMax = System.Math.Abs(AxisRangeMax)
        tickNumber = AxisRangeMax / NumberOfTicks
        tickBase = Int(Log10(tickNumber)) 'base-10 logarithm
        ' 10 raised to floor(log10)+1, so tickRange below always falls in [0.1, 1); for 7.83 the
        ' multiplier is 10.
        Multiplier = 10 ^ Int((Log10(tickNumber)) + 1)

        tickRange = tickNumber / Multiplier
        ReDim r(6)

        ' Candidate reduced steps; with tickRange at least 0.1, the results are 0.1, 0.2, 0.25,
        ' 0.5 or 1 times the multiplier.
        r(0) = 0.05 : r(1) = 0.1 : r(2) = 0.2 : r(3) = 0.25 : r(4) = 0.5 : r(5) = 1 : r(6) = 10

        'We select a tick spacing in terms of the reduced range
        For i = 0 To UBound(r) - 1
            tickRangeLow = r(i)
            tickRangeHigh = r(i + 1)
            If (tickRange >= tickRangeLow And tickRange <= tickRangeHigh) Then
                GetTickInterval = Multiplier * GetNearest(tickRange, tickRangeLow, tickRangeHigh)
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Base-10 logarithm through the change-of-base rule.
    ''' </summary>
    Private Function Log10(ByRef X As Double) As Double
        Log10 = System.Math.Log(X) / System.Math.Log(10)
    End Function
    ''' <summary>
    ''' Returns the nearer bound, and a tie goes to the lower one.
    ''' </summary>
    Private Function GetNearest(ByRef r As Double, ByRef t_low As Double, ByRef t_high As Double) As Double
        If r <= (t_low + t_high) / 2.0 Then GetNearest = t_low Else GetNearest = t_high
    End Function
    ''' <summary>
    ''' Draws one entry per series that has non-empty key text: a short line in the series pen
    ''' followed by the text.
    ''' </summary>
    Private Sub PlotYseriesKey(scaleX As Double, scaleY As Double)
        Dim TextFont As Font = New Font(mFontX, mFontSizeX - 1, FontStyle.Regular)
        Dim ynum As Short
        Dim x1 As Single, y1 As Single, keyIconWidth As Single
        Dim sizeKey As SizeF = CType(Me.mPlotObject.MeasureString("X", TextFont).ToSize(), SizeF)
        Dim maxDataN As Single = CType(mMaximumX - mMinimumX, Single)
        Dim maxDataV As Single = CType(mMaximumY - mMinimumY, Single)

        ' mKeyLeft and mKeyTop are fractions of the full size measured from the top-left corner;
        ' 0.7 of width 600 puts the key 420 pixels in.
        x1 = CType(-mXleft + (mKeyLeft * mPlotW), Single) 'Conversion numeric to percent of plot width
        y1 = CType(-mYtop + mKeyTop * mPlotH, Single)
        ' The sample line is 5% of the plot width.
        keyIconWidth = CType(0.05 * mPlotW, Single)

        For ynum = 1 To mYcount
            If Len(mKeyArray(ynum)) > 0 Then
                mPlotObject.DrawLine(mPens(ynum), x1, y1, x1 + keyIconWidth, y1)
                mPlotObject.DrawString(" " & mKeyArray(ynum), TextFont, Brushes.Black, x1 + keyIconWidth, y1 - (sizeKey.Height / 2))
                ' Each later entry is placed 1.2 text heights above the previous one, and empty
                ' key texts take no space.
                y1 -= 1.2 * sizeKey.Height
            End If
        Next
    End Sub
End Class
