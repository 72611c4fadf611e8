Partial Friend Module AppState
#Region ""
    Public MaxValue As Double = 10000000
    Public Title As String
#End Region

    Public IsDirty As Boolean
    Public DecimalPlaces As Integer = 8
    Public PixelsPerMeter As Double = 290
    Public DefaultFontSize As Integer = 16
    ''' <summary>
    ''' View is a structure, so copying AppState.View into a local and changing the copy leaves the
    ''' shared state untouched.
    ''' </summary>
    Public View As ViewState = New ViewState
    Public ViewHistoryIndex As Integer
    ''' <summary>
    ''' Bounds are inclusive, so ViewHistory holds 101 by 3 values.
    ''' </summary>
    Public ViewHistory(100, 2) As Double
    Public BaseModel As New ZalroVio.ModelAndAnalysis.ModelStructure
    Public ResultModel As New ZalroVio.ModelAndAnalysis.ModelStructure
    ''' <summary>
    ''' Eight entries, indices 0 to 7.
    ''' </summary>
    Public LoadValues(7) As Double

    Public FilePath As String

    Public TableStartNode As Long
    Public TableStartElement As Long
    Public DrawBitmap As System.Drawing.Bitmap
    Public DrawSurface As System.Drawing.Graphics
    Public HistoryIndex As Integer
    Public Models As ZalroVio.ModelAndAnalysis.ModelStructure()
    Public PrintSurface As System.Drawing.Graphics
    Public DisplaySettings As DisplayOptions
    Public ExportSettings As ExportOptions

    ''' <summary>
    ''' Scale is pixels per model unit and the offsets are pixels. A Scale of zero makes the inverse
    ''' conversions divide by zero.
    ''' </summary>
    Structure ScaleTransform
        Public Scale As Double
        Public OriginX As Integer
        Public OriginY As Integer
    End Structure


    Structure BeamResults
        Public Reaction As Double
        Public ShearForce As Double
        Public BendingMoment As Double
        Public Deflection As Double
        Public Rotation As Double
        Public SymbolSize As Double
        Public AxialScale As Double
        Public ShearScale As Double
        Public MomentScale As Double
        Public DeformationScale As Double
    End Structure


    ''' <summary>
    ''' What the canvas shows. The first six values are the drawings in their order; the other
    ''' names are the ones callers use for the same drawings.
    ''' </summary>
    Enum ExportOptions
        Model = 0
        AxialForce = 1
        ShearForce = 2
        BendingMoment = 3
        DeformedShape = 4
        Reactions = 5
        WholeModel = Model
        Elements = Model
        Geometry = Model
        None = Model
        NO = Model
        asModellingMode = Model
        dSelect = Model
        AxialForces = AxialForce
        DeformedStructure = DeformedShape
        StructureDeformed = DeformedShape
        dDrawNetwork = DeformedShape
        EquilibriumCalculations = Reactions
        Ruler = Reactions
        dModeFive = Reactions
    End Enum

    ''' <summary>
    ''' What the mouse does on the canvas: draw (the start mode), idle, pan, zoom or zoom window.
    ''' </summary>
    Enum DisplayOptions
        Draw = 0
        ModelMode = Draw
        ZoomNO = Draw
        IdleMode = 1
        [Default] = IdleMode
        Pan = 2
        Zoom = 3
        ZoomWindow = 4
    End Enum

    Structure ViewState
        Public Transform As ScaleTransform
        Public Results As BeamResults
    End Structure
End Module
