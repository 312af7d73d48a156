' Paints a Windows Forms user control from the values of its own properties: a background shape,
' an optional picture and nail images, a text with an offset shadow copy, and a frame. Nearly
' every property setter stores its value and calls RePaint, which only invalidates, so OnPaint
' rebuilds the whole picture on every paint. OnPaint works in a fixed order: background fill and
' its outline, picture, shadow text, foreground text under rotation and mirror transforms, then
' nails and frame after the transforms are reset. A timer steps through the frames of a
' multi-frame Picture and can turn the text angle, and the frame steps raise events. The hover
' state in mDrawFrame is shared by the mouse handlers, DrawFrame, DrawImageZoomable and the choice
' of text colour, and AuswahlStatus picks one of three background colour pairs.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Imports System.math
Imports System.Drawing
Imports System.ComponentModel
Imports System.ComponentModel.Design
''' <summary>
''' The designer attribute lets the control take child controls on a form at design time, in line
''' with the ContainerControl style set in New; Text and Click are what the designer opens by
''' default.
''' </summary>
<System.ComponentModel.DefaultProperty("Text"), _
System.ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner,System.Design", GetType(System.ComponentModel.Design.IDesigner)), _
System.ComponentModel.DefaultEvent("Click")> _
Public Class [Text3D]
    Inherits System.Windows.Forms.UserControl

#Region "Declares"

    ''' <summary>
    ''' Colour of the offset shadow text; FillEffectFont and the hatch and gradient shadow brushes
    ''' also start from it, so it colours the filled body of outlined and stretched text as well.
    ''' </summary>
    Private m_sColor As Color = Color.White
    ''' <summary>
    ''' Shadow offset in pixels along x; OnPaint reads it, together with m_yDist, only when Mode3D
    ''' is UserDefined, while every other mode computes its own offset from fixed steps or the font
    ''' size.
    ''' </summary>
    Private m_xDist As Integer = 2
    Private m_yDist As Integer = 2

    ''' <summary>
    ''' The default Raised mode puts the shadow copy 1 pixel right of and 1 pixel below the
    ''' foreground text.
    ''' </summary>
    Private m_Mode3D As eMode3D = eMode3D.Raised
    Private m_BrushType As eBrushType = eBrushType.SolidColor
    ''' <summary>
    ''' Alpha from 0 to 255 given to the text colours and also to the background gradient colours
    ''' built in OnPaint, GetLinearPath and GetGradientPath, so lowering it fades the background
    ''' fill as well as the text.
    ''' </summary>
    Private m_AlphaBlending As Byte = 255
    Private m_tGradColor As Color = Color.LightGray
    Private m_sGradColor As Color = Color.Gray
    Private m_GradientMode As LinearGradientMode = LinearGradientMode.Horizontal
    Private m_BrushImage As Image
    Private m_BrushShadowImage As Image
    Private m_MainHatchBrush As HatchStyle = HatchStyle.Divot
    Private m_ShadowHatchBrush As HatchStyle = HatchStyle.Divot
    ''' <summary>
    ''' Backing store of the overriding Text property; OnPaint reads the text back through that
    ''' property on each paint.
    ''' </summary>
    Private m_Text As String
    ''' <summary>
    ''' Rotation angle in degrees; the RotationDegree setter keeps it within 0 to 360 and turns any
    ''' other value into 0.
    ''' </summary>
    Private m_Rotate As Short = 0

    Private m_SpecialEffect As eSpecialEffect = eSpecialEffect.None
    Private m_TextAlignment As eTextAlignment = eTextAlignment.MiddleCenter
    ''' <summary>
    ''' Inset in pixels used for the text rectangles, the picture and nail positions and the corners
    ''' of the warped effect text; the background and the frame use their own offsets instead.
    ''' </summary>
    Private m_FreeBorder As Integer
    ''' <summary>
    ''' Background fields for the Enabled state; BackStyle decides whether OnPaint fills anything,
    ''' and the colour pair feeds both the linear and the path gradients.
    ''' </summary>
    Private m_BackStyle As eBackStyle = eBackStyle.ColorOrImage
    Private m_BackGradientMainColor As Color = Color.BlueViolet
    Private m_BackGradColor As Color = Color.Aqua
    Private m_BackGradientMode As LinearGradientMode = LinearGradientMode.Horizontal
    Private m_BackPathGradient As eBackPathGradient = eBackPathGradient.Pyramid

    ''' <summary>
    ''' Of the Selected and Disabled groups below, the two colour fields of each are what
    ''' getBackGradientMainColor and getBackGradientColor return when AuswahlStatus holds that
    ''' state.
    ''' </summary>
    Private m_SelectedBackStyle As eBackStyle = eBackStyle.ColorOrImage
    Private m_SelectedBackGradientMainColor As Color = Color.AliceBlue
    Private m_SelectedBackGradColor As Color = Color.Azure
    Private m_SelectedBackGradientMode As LinearGradientMode = LinearGradientMode.Horizontal
    Private m_SelectedBackPathGradient As eBackPathGradient = eBackPathGradient.Pyramid

    Private m_DisabledBackStyle As eBackStyle = eBackStyle.ColorOrImage
    Private m_DisabledBackGradientMainColor As Color = Color.AliceBlue
    Private m_DisabledBackGradColor As Color = Color.Azure
    Private m_DisabledBackGradientMode As LinearGradientMode = LinearGradientMode.Horizontal
    Private m_DisabledBackPathGradient As eBackPathGradient = eBackPathGradient.RoundedButton

    ''' <summary>
    ''' Shape parameters of the path gradient background: where the brush puts its centre colour,
    ''' how wide the slanted sides of Hexagon and Octagon are, and how Arc lays out its arcs.
    ''' </summary>
    Private m_CenterPoint As eCenterpoint = eCenterpoint.Center
    Private m_WideMode As eWideMode = eWideMode.Small
    Private m_ArcMode As eArcMode = eArcMode.SmallTopBottom
    ''' <summary>
    ''' Read when the SolidColor branch of OnPaint turns the text into a path: the stretch amount
    ''' and the body fill; the mirror setting further down applies to every brush type.
    ''' </summary>
    Private m_StretchFactor As eStretchFactor = eStretchFactor.Standard
    Private m_EffectFill As eEffectFill = eEffectFill.SolidShadowColor
    Private m_MirrorEffects As eMirrorEffects = eMirrorEffects.None
    ''' <summary>
    ''' Main picture, possibly with several frames that the animation code steps through via fd and
    ''' ActivePicture; DrawIcon draws it, while DrawNails draws m_NailPicture.
    ''' </summary>
    Private m_Picture As Bitmap = Nothing
    Private m_NailPicture As Bitmap = Nothing
    Private m_PictureAlignment As eTextAlignment = eTextAlignment.MiddleLeft
    Private m_NailAlignment As eNailAlignment = eNailAlignment.EveryCorner

    ''' <summary>
    ''' Hover-only settings: how far the picture grows, whether the font is underlined and whether
    ''' the highlight colour replaces ForeColor while the pointer rests on the control in HotMode.
    ''' </summary>
    Private mHotModePictureStyle As eHotModePictureStyle = eHotModePictureStyle.Picture
    Private mHotModeFontUnderline As Boolean = True
    Private mHotModeFontHighlight As Boolean = True
    Private mFontHighlightColor As Color = Color.LightSkyBlue
    ''' <summary>
    ''' When set, the unrotated text rectangles start Height + 2 pixels further right, leaving room
    ''' for a picture on the left.
    ''' </summary>
    Private mTextRightFromPicture As Boolean = False
    ''' <summary>
    ''' Frame colours and style as read by DrawFrame.
    ''' </summary>
    Private mFrameColor As Color = Color.DarkGray
    Private mFrameShadowColor As Color = Color.White
    Private mFrameStyle As eFrameStyle = eFrameStyle.Rectangle
    Private m_SelectedFrameColor As Color = Color.DarkGray
    Private m_SelectedFrameShadowColor As Color = Color.White
    Private m_SelectedFrameStyle As eFrameStyle = eFrameStyle.Rectangle

    Private m_DisabledFrameColor As Color = Color.DarkGray
    Private m_DisabledFrameShadowColor As Color = Color.White
    Private m_DisabledFrameStyle As eFrameStyle = eFrameStyle.Rectangle

    ''' <summary>
    ''' With HotMode on, the frame and the hover effects appear only after the pointer hovers; see
    ''' mDrawFrame.
    ''' </summary>
    Private mHotMode As Boolean = False
    Private mOuterFrameWidth As eFrameLineWidth = eFrameLineWidth.Pixel1
    Private mInnerFrameWidth As eFrameLineWidth = eFrameLineWidth.Pixel1
    Private mFrameDistance As eFrameLineWidth = eFrameLineWidth.Pixel1
    Private mFrameGradientMode As LinearGradientMode = LinearGradientMode.Horizontal
    ''' <summary>
    ''' Shared hover state: True while hovering in HotMode and always True with HotMode off.
    ''' DrawFrame exits while it is False, DrawImageZoomable zooms only when it and HotMode are both
    ''' set, and OnPaint swaps in FontHighlightColor under the same condition.
    ''' </summary>
    Private mDrawFrame As Boolean = True
    ''' <summary>
    ''' Inset in pixels of the frame rectangle from every control edge.
    ''' </summary>
    Private mFreeBorderFrame As Integer = 0
    ''' <summary>
    ''' Colour made transparent in the picture and nail copies when mAutoTransparency is False; when
    ''' True, the colour of pixel (1, 1) of each image is used instead.
    ''' </summary>
    Private mTransparencyColor As Color = Color.White
    Private mAutoTransparency As Boolean = True
    ''' <summary>
    ''' Applied to the Graphics at the start of each OnPaint.
    ''' </summary>
    Private mSmoothingMode As SmoothingMode = SmoothingMode.HighQuality
    Private mExtendedGradientPath As Boolean = False
    Private mOneColorFrame As Boolean = False
    Private mOneColorFrameColor As Color = Color.DarkGray
    Private mSimpleFrameSecondColor As Color = Color.White

    Private mOldBackStyle As eBackStyle
    Private mOldBackPathGradient As eBackPathGradient
    ''' <summary>
    ''' Stroke settings for the outline that OnPaint draws around the path gradient shape when
    ''' DrawSimpleFrame is set.
    ''' </summary>
    Private mSimpleFrameWidth As Integer = 1
    Private mSimpleFrameStyle As eBackStyle = eBackStyle.ColorOrImage
    Private mSimpleFrameImage As Image = Nothing
    Private mSimpleFrameHatchBrush As HatchStyle = HatchStyle.DiagonalBrick
    Private mSimpleFrameGradientMode As LinearGradientMode = LinearGradientMode.ForwardDiagonal
    Private mSimpleFrameAlphaBlending As Byte = 255
    ''' <summary>
    ''' True fills the path gradient shape with a linear gradient instead of painting it with the
    ''' path gradient brush.
    ''' </summary>
    Private mUseLinearGradientInExtendedMode As Boolean = True
    Private mShowPictureInGrayScale As Boolean = False
    ''' <summary>
    ''' Alpha for the frame pens in DrawFrame.
    ''' </summary>
    Private mFrameAlphaBlending As Byte = 255
    ''' <summary>
    ''' Switch and choice of the colour scheme that GetGradientPath puts on the path gradient brush.
    ''' </summary>
    Private mUseSpecialColors As Boolean = False
    Private mSpecialColorType As eSpecialColorType = eSpecialColorType.Rainbow
    ''' <summary>
    ''' Picture options read in DrawIcon: alpha scale, gamma value and shadow offset.
    ''' </summary>
    Private mPictureTransparency As ePictureTransparency = ePictureTransparency.None
    Private mGammaCorrection As eGammaCorrection = eGammaCorrection.None
    Private mPictureShadowStyle As ePictureShadowStyle = ePictureShadowStyle.None
    ''' <summary>
    ''' Rotation options: mRotationType adds the centring translation in OnPaint, mTextRotationType
    ''' makes the timer turn the text by 5 degrees per tick.
    ''' </summary>
    Private mRotationType As eRotationType = eRotationType.None
    ''' <summary>
    ''' Frame dimension taken from the first entry of Picture's FrameDimensionsList in the Picture
    ''' setter; the ActivePicture setter passes it to SelectActiveFrame.
    ''' </summary>
    Private fd As Drawing.Imaging.FrameDimension
    ''' <summary>
    ''' Index of the shown frame, from 0 to mFrameCount.
    ''' </summary>
    Private mActivePicture As Integer
    ''' <summary>
    ''' Highest frame index, the frame count minus one, so 0 for a single-frame picture or for none.
    ''' </summary>
    Private mFrameCount As Integer
    Private mAnimationMode As eAnimationMode = eAnimationMode.None
    Private mTextRotationType As eTextRotationType = eTextRotationType.None
    ''' <summary>
    ''' Band in pixels at the top left free of background fill and of the rectangle-based frame; its
    ''' setter caps it at half the height.
    ''' </summary>
    Private mFreeHeader As Integer
    ''' <summary>
    ''' Chooses which background colour pair is used; starts as Enabled, the enum's 0 value.
    ''' </summary>
    Private m_AuswahlStatus As enAuswahlStatus

    ''' <summary>
    ''' Sets the painting styles before giving BackColor its transparent value and fixing the
    ''' anchor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' ResizeRedraw repaints on every size change; DoubleBuffer together with
        ' AllPaintingInWmPaint and UserPaint lets OnPaint draw everything off-screen, which avoids
        ' flicker from the many layers.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        ' Has to be set before BackColor = Color.Transparent below, since Windows Forms rejects a
        ' transparent BackColor on a control without this style.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.ContainerControl, True)
        Me.SetStyle(ControlStyles.Selectable, True)
        Me.SetStyle(ControlStyles.StandardClick, True)
        Me.SetStyle(ControlStyles.StandardDoubleClick, True)
        ' A transparent BackColor lets the base OnPaintBackground show the parent behind areas
        ' this control leaves unfilled, such as the corners outside a path gradient shape.
        Me.BackColor = Color.Transparent
        Me.Anchor = AnchorStyles.Top Or AnchorStyles.Left
    End Sub

    ''' <summary>
    ''' Read by GetStretchFactorHorizontal and GetStretchFactorVertical, where Small gives the
    ''' largest edge offset and Large the smallest; a 400-pixel-wide control gets 100 for Small, 66
    ''' for Medium, 40 for Standard and 20 for Large.
    ''' </summary>
    Enum eStretchFactor
        Standard = 0
        Small = 1
        Medium = 2
        Large = 3
        ' Further names, as Common_UI ButtonNavigation sets them.
        TargatFloor = Standard
    End Enum

    ''' <summary>
    ''' Stepping rule of the timer: vorwärts_endlos and rückwärts_endlos wrap around,
    ''' vorwärts_einfach and rückwärts_einfach stop the timer at the end, zufällige_Bildfolge picks
    ''' a random index, and None makes each tick return at once.
    ''' </summary>
    Enum eAnimationMode
        None = 0
        vorwärts_endlos = 1
        rückwärts_endlos = 2
        vorwärts_einfach = 3
        rückwärts_einfach = 4
        zufällige_Bildfolge = 5
    End Enum

    ''' <summary>
    ''' Timer-driven turning of the text: Clock adds 5 degrees per tick, ClockReverse subtracts 5;
    ''' it only runs while AnimationMode is not None.
    ''' </summary>
    Enum eTextRotationType
        None = 0
        Clock = 1          'im Uhrzeigersinn
        ClockReverse = 2   ' gegen den Uhrzeigersinn
        ' Further names, as Common_UI ButtonNavigation sets them.
        rtTxtNone = None
    End Enum

    ''' <summary>
    ''' Center makes OnPaint move the Graphics so the measured text box ends up centred in the
    ''' control before it is rotated; None rotates about the top-left corner.
    ''' </summary>
    Enum eRotationType
        None = 0
        Center = 1         'beginnt um die Buttonmitte
        ' Further names, as Common_UI ButtonNavigation sets them.
        rtNone = None
    End Enum

    ''' <summary>
    ''' Fill of the text body for outlined and stretched text in FillEffectFont; every value draws
    ''' with the shadow colours, and None leaves only the outline.
    ''' </summary>
    Enum eEffectFill
        None = 0
        SolidShadowColor = 1
        GradientShadowColor = 2
        ShadowHatchBrush = 3
        ShadowTextureBrush = 4
        ' Further names, as Common_UI ButtonNavigation sets them.
        effNone = None
    End Enum

    ''' <summary>
    ''' ColorOrImage makes OnPaint paint no background of its own; LinearGradientColor fills the
    ''' area below FreeBackHeader with a linear gradient; PathGradientColor fills a shape built by
    ''' GetGradientPath.
    ''' </summary>
    Enum eBackStyle
        ColorOrImage
        LinearGradientColor
        PathGradientColor
        ' Further names, as Common_UI ButtonNavigation sets them.
        bsGradientRect = LinearGradientColor
    End Enum

    ''' <summary>
    ''' Shape built in GetGradientPath for the PathGradientColor background.
    ''' </summary>
    Enum eBackPathGradient
        Pyramid = 0
        RotatedPyramid = 1
        Ellipse = 2
        Arc = 3
        Hexagon = 4
        Octagon = 5
        RoundedButton = 6
        RectangleButton = 7
        RoundCornerButton1 = 8
        RoundCornerButton2 = 9
        RoundedTopButton = 10
        RoundedBottomButton = 11
        RoundedLeftButton = 12
        RoundedRightButton = 13
        ' Further names, as Common_UI ButtonNavigation sets them.
        btVertical = Pyramid
        btUpperleftCornerToLowerEdges = Pyramid
    End Enum

    ''' <summary>
    ''' Position of the path gradient brush's centre colour within the background area.
    ''' </summary>
    Enum eCenterpoint
        TopLeft = 0
        TopCenter = 1
        TopRight = 2
        CenterLeft = 3
        Center = 4
        CenterRight = 5
        BottomLeft = 6
        BottomCenter = 7
        BottomRight = 8
        ' Further names, as Common_UI ButtonNavigation sets them.
        cpDown = BottomCenter
    End Enum

    ''' <summary>
    ''' The numeric value is a pixel count: DrawFrame uses it as the number of nested 1-pixel lines
    ''' or as a pen width, so Pixel0 draws no line in the looped styles.
    ''' </summary>
    Enum eFrameLineWidth
        Pixel0 = 0
        Pixel1 = 1
        Pixel2 = 2
        Pixel3 = 3
        Pixel4 = 4
        Pixel5 = 5
        Pixel6 = 6
        Pixel7 = 7
        Pixel8 = 8
        Pixel9 = 9
        Pixel10 = 10
        ' Further names, as Common_UI ButtonNavigation sets them.
        eflw0 = Pixel0
    End Enum

    ''' <summary>
    ''' Outlines drawn by DrawFrame: the Simple, plain and Double variants differ in line count, the
    ''' Gradient variants use a linear gradient pen, and the polygon and button styles follow the
    ''' background shapes of the same names.
    ''' </summary>
    Enum eFrameStyle
        None = 0
        SimpleRectangle = 1
        Rectangle = 2
        DoubleRectangle = 3
        SimpleRectangleGradient = 4
        RectangleGradient = 5
        DoubleRectangleGradient = 6
        SimpleEllipse = 7
        Ellipse = 8
        DoubleEllipse = 9
        SimpleEllipseGradient = 10
        EllipseGradient = 11
        DoubleEllipseGradient = 12
        Simple3D = 13
        Double3D = 14
        Hexagon = 15
        Octagon = 16
        RoundedButton = 17
        RectangleButton = 18
        RoundCornerButton1 = 19
        RoundCornerButton2 = 20
        RoundedTopButton = 21
        RoundedBottomButton = 22
        RoundedLeftButton = 23
        RoundedRightButton = 24
        ' Further names, as Common_UI ButtonNavigation sets them.
        frRoundedBorderFrameEx = RoundedButton
        frOpenFrameBevelEx = Simple3D
    End Enum

    ''' <summary>
    ''' Colour schemes for the path gradient brush: the two rainbow values set per-point surround
    ''' colours, the blending and grey values set an interpolation blend, and the FocusScale values
    ''' set how large the solid centre area is.
    ''' </summary>
    Enum eSpecialColorType
        Rainbow = 0
        ReverseRainbow = 1
        RainbowBlending = 2
        ReverseRainbowBlending = 3
        GrayScale = 4
        ReverseGreyScale = 5
        FocusScaleMinimum = 6
        FocusScaleSmall = 7
        FocusScaleMedium = 8
        FocusScaleLarge = 9
        FocusScaleMaximum = 10
        ' Further names, as Common_UI ButtonNavigation sets them.
        stColorCorrection = Rainbow
    End Enum

    ''' <summary>
    ''' Picks which colour pair getBackGradientMainColor and getBackGradientColor return.
    ''' </summary>
    Enum enAuswahlStatus
        Enabled = 0
        Disabled = 1
        Selected = 2
        ' Further names, as Common_UI ButtonNavigation sets them.
        asSelected = Selected
    End Enum

    ''' <summary>
    ''' Width in pixels cut away for the slanted sides of Hexagon and Octagon: Standard 120, Small
    ''' 100, Medium 50, Large 30, Maximum 10, so Maximum gives the steepest sides.
    ''' </summary>
    Enum eWideMode
        Standard = 0
        Small = 1
        Medium = 2
        Large = 3
        Maximum = 4
        ' Further names, as Common_UI ButtonNavigation sets them.
        wdDownMode = Standard
    End Enum

    ''' <summary>
    ''' Text modes of the SolidColor branch in OnPaint: Outlined and the Stretch values turn the
    ''' text into a path, the Stretch values then warp it onto a quadrilateral, and None draws plain
    ''' shadow and foreground strings.
    ''' </summary>
    Enum eSpecialEffect
        None = 0
        Outlined = 1
        StretchTop = 2
        StretchLeft = 3
        StretchRight = 4
        StretchBottom = 5
        StretchClient = 6
        ' Further names, as Common_UI ButtonNavigation sets them.
        seNone = None
    End Enum

    ''' <summary>
    ''' How text and shadow are painted: solid colours, linear gradients over the whole control,
    ''' hatch patterns, or images as textures.
    ''' </summary>
    Enum eBrushType
        SolidColor = 0
        GradientColor = 1
        HatchBrush = 2
        TextureBrush = 3
        ' Further names, as Common_UI ButtonNavigation sets them.
        btGradient = GradientColor
    End Enum

    ''' <summary>
    ''' Nine-way placement used for the text through StringFormat and for the picture in DrawIcon.
    ''' </summary>
    Public Shadows Enum eTextAlignment
        TopLeft = 0
        TopCenter = 1
        TopRight = 2
        MiddleLeft = 3
        MiddleCenter = 4
        MiddleRight = 5
        BottomLeft = 6
        BottomCenter = 7
        BottomRight = 8
        ' Further names, as Common_UI ButtonNavigation sets them.
        taLeftBottom = BottomLeft
        taCenterMiddle = MiddleCenter
    End Enum

    ''' <summary>
    ''' Arc layouts of the Arc background: Top and Bottom use the full background rectangle, the
    ''' Small values use rectangles of half the control height.
    ''' </summary>
    Enum eArcMode
        Top
        Bottom
        SmallTop
        SmallBottom
        SmallTopBottom
        ' Further names, as Common_UI ButtonNavigation sets them.
        arcEllipse = Top
    End Enum

    ''' <summary>
    ''' Mirror transform in OnPaint: Horizontal flips top to bottom, Vertical flips left to right,
    ''' HoricontalVertical does both.
    ''' </summary>
    Enum eMirrorEffects
        None = 0
        Horizontal = 1
        Vertical = 2
        HoricontalVertical = 3
        ' Further names, as Common_UI ButtonNavigation sets them.
        meNone = None
    End Enum

    ''' <summary>
    ''' Shadow offset choice in OnPaint: fixed 1-pixel offsets, offsets derived from the font size,
    ''' UserDefined taken from DistanceX and DistanceY, or None for no offset.
    ''' </summary>
    Enum eMode3D
        Raised
        Sunken
        RaisedByFontSize
        SunkenByFontSize
        ShadowLeft
        ShadowRight
        ShadowTop
        ShadowBottom
        ShadowLeftByFontSize
        ShadowRightByFontSize
        ShadowTopByFontSize
        ShadowBottomByFontSize
        None
        UserDefined
        ' Further names, as Common_UI ButtonNavigation sets them.
        Focus = None
    End Enum

    ''' <summary>
    ''' Where DrawNails stamps NailPicture: one corner, two opposite sides, all four corners or the
    ''' middle of all four sides.
    ''' </summary>
    Enum eNailAlignment
        LeftAndRight
        TopAndBottom
        UpperLeftCorner
        UpperRightCorner
        BottomLeftCorner
        BottomRightCorner
        EveryCorner
        EverySide
        ' Further names, as Common_UI ButtonNavigation sets them.
        naLeftBottom = BottomLeftCorner
    End Enum

    ''' <summary>
    ''' Pixels by which DrawImageZoomable enlarges the picture while hovered in HotMode: ZoomIn4
    ''' grows it 2 pixels on every side, 4 in width and in height.
    ''' </summary>
    Enum eHotModePictureStyle
        Picture = 0
        ZoomIn2 = 2
        ZoomIn4 = 4
        ZoomIn6 = 6
        ZoomIn8 = 8
        ZoomIn10 = 10
        ' Further names, as Common_UI ButtonNavigation sets them.
        htColorRotation = Picture
    End Enum


    ''' <summary>
    ''' Alpha scale of the picture in DrawIcon: None 1, Minimum 0.8, Medium 0.6, Maximum 0.4.
    ''' </summary>
    Enum ePictureTransparency
        None = 0
        Minimum = 1
        Medium = 2
        Maximum = 3
        ' Further names, as Common_UI ButtonNavigation sets them.
        piTrnspar_100 = None
    End Enum

    ''' <summary>
    ''' Gamma value passed to ImageAttributes.SetGamma in DrawIcon: Lighter1 to Lighter8 give 0.2 to
    ''' 0.9, Darker1 to Darker8 give 1.5 to 5 in steps of 0.5, None gives 1.
    ''' </summary>
    Enum eGammaCorrection
        None = 0
        Lighter1 = 1
        Lighter2 = 2
        Lighter3 = 3
        Lighter4 = 4
        Lighter5 = 5
        Lighter6 = 6
        Lighter7 = 7
        Lighter8 = 8
        Darker1 = 9
        Darker2 = 10
        Darker3 = 11
        Darker4 = 12
        Darker5 = 13
        Darker6 = 14
        Darker7 = 15
        Darker8 = 16
        ' Further names, as Common_UI ButtonNavigation sets them.
        gmNone = None
    End Enum

    ''' <summary>
    ''' Direction and distance, 1 or 2 pixels, of the grey copy that DrawPictureShadow draws under
    ''' the picture.
    ''' </summary>
    Enum ePictureShadowStyle
        None = 0
        UpperLeft1 = 1
        UpperRight1 = 2
        BottomLeft1 = 3
        BottomRight1 = 4
        UpperLeft2 = 5
        UpperRight2 = 6
        BottomLeft2 = 7
        BottomRight2 = 8
        ' Further names, as Common_UI ButtonNavigation sets them.
        psNone = None
    End Enum

#End Region

#Region "PublicEvents"

    ''' <summary>
    ''' Raised by the ActivePicture setter after a frame switch, with the new index and the highest
    ''' index.
    ''' </summary>
    Public Event PictureChanged(ByVal Number As Integer, ByVal PictureCount As Integer)
    ''' <summary>
    ''' Raised by the timer tick after stepping when the index is 0, or equals PictureCount; with a
    ''' single frame both fire on every tick.
    ''' </summary>
    Public Event ShowFirstPicture()
    Public Event ShowLastPicture()

#End Region

#Region "Eigenschaften"

    ''' <summary>
    ''' Setting it repaints, so the background gradient switches to the colour pair of the new
    ''' state.
    ''' </summary>
    <Category("Auswahlstatus"), Description("Status des Buttons")> _
    Public Property AuswahlStatus() As enAuswahlStatus
        Get
            Return m_AuswahlStatus
        End Get
        Set(ByVal value As enAuswahlStatus)
            m_AuswahlStatus = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Offset of the background area and of the rectangle-based frame from the top; OnPaint,
    ''' GetGradientPath and DrawFrame all read it.
    ''' </summary>
    <Category("Hintergrund"), Description("ausgesparter Titelbereich für Hintergrundfigur")> _
    Public Property FreeBackHeader() As Integer
        Get
            Return mFreeHeader
        End Get
        Set(ByVal value As Integer)
            ' Cap taken from the current Height at the time of setting, e.g. a 50-pixel-high
            ' control allows at most 25; later resizing doesn't recheck it, and values below zero
            ' pass unchanged.
            If value >= Me.Height \ 2 Then
                value = Me.Height \ 2
            End If
            mFreeHeader = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Only read by GetGradientPath, and only while UseSpecialColors is set.
    ''' </summary>
    <Category("Hintergrund"), Description("Spezialfarbverläufe für erweiterten Farbverlauf")> _
    Public Property SpecialColorType() As eSpecialColorType
        Get
            Return mSpecialColorType
        End Get
        Set(ByVal value As eSpecialColorType)
            mSpecialColorType = value
            RePaint()
        End Set
    End Property

    <Category("Erweiterte Effekte"), Description("Erweiterte Farbverlaufseigenschaften berücksichtigen (wenn BackStyle=PathGradientColor)")> _
    Public Property UseExtendedGradiendPath() As Boolean
        Get
            Return mExtendedGradientPath
        End Get
        Set(ByVal value As Boolean)
            mExtendedGradientPath = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Makes DrawIcon start from a grey colour matrix instead of the identity matrix.
    ''' </summary>
    <Category("Bildanzeige"), Description("farbige Grafiken standardmäßig in Graustufen ausgeben (Graustufenumwandelung)")> _
    Public Property ShowPictureInGrayScale() As Boolean
        Get
            Return mShowPictureInGrayScale
        End Get
        Set(ByVal value As Boolean)
            mShowPictureInGrayScale = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Chooses in OnPaint between filling the path gradient shape with GetLinearPath's brush (True)
    ''' and painting it with the path gradient brush (False).
    ''' </summary>
    <Category("Hintergrund"), Description("Einfachen Farbrahmen um Effektfiguren zeichnen")> _
    Public Property UseLinearGradientInExtendedMode() As Boolean
        Get
            Return mUseLinearGradientInExtendedMode
        End Get
        Set(ByVal value As Boolean)
            mUseLinearGradientInExtendedMode = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Switches GetGradientPath from a plain centre-to-edge gradient to the scheme chosen by
    ''' SpecialColorType.
    ''' </summary>
    <Category("Hintergrund"), Description("Regenbogenfarbverlauf zum füllen der erweiterten Effektfiguren einsetzen")> _
    Public Property UseSpecialColors() As Boolean
        Get
            Return mUseSpecialColors
        End Get
        Set(ByVal value As Boolean)
            mUseSpecialColors = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Only takes effect with BackStyle PathGradientColor, where OnPaint strokes the shape's
    ''' outline right after filling it.
    ''' </summary>
    <Category("Erweiterte Effekte"), Description("Einfachen Farbrahmen um Effektfiguren zeichnen")> _
    Public Property DrawSimpleFrame() As Boolean
        Get
            Return mOneColorFrame
        End Get
        Set(ByVal value As Boolean)
            mOneColorFrame = value
            Me.RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Pen colour of the Color style, start colour of the Gradient style and hatch foreground of
    ''' the Brush style.
    ''' </summary>
    <Category("Erweiterte Effekte"), Description("Farbe für einfachen Farbrahmen zu erweiterten Figuren")> _
    Public Property SimpleFrameColor() As Color
        Get
            Return mOneColorFrameColor
        End Get
        Set(ByVal value As Color)
            mOneColorFrameColor = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Pen width of the outline; the stroke is centred on the shape edge, so part of a wider line
    ''' reaches beyond the shape.
    ''' </summary>
    <Category("Erweiterte Effekte"), Description("Weite für einfachen Farbrahmen zu erweiterten Figuren (bei >1 sollte der Wert für FreeBorder erhöht werden)")> _
    Public Property SimpleFrameWidth() As Integer
        Get
            Return mSimpleFrameWidth
        End Get
        Set(ByVal value As Integer)
            mSimpleFrameWidth = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' End colour of the Gradient style and hatch background of the Brush style.
    ''' </summary>
    <Category("Erweiterte Effekte"), Description("Zweitfarbe für einfachen Farbrahmen mit Farbverlauf zu erweiterten Figuren")> _
    Public Property SimpleFrameSecondColor() As Color
        Get
            Return mSimpleFrameSecondColor
        End Get
        Set(ByVal value As Color)
            mSimpleFrameSecondColor = value
            RePaint()
        End Set
    End Property

    Enum eStyleSimpleFrame
        Color = 0
        Gradient = 1
        Brush = 2
        Image = 3
        ' Further names, as Common_UI ButtonNavigation sets them.
        fsInside = Color
    End Enum

    <Category("Erweiterte Effekte"), Description("Füllvariationen für einfache Rahmen um Sonderfiguren")> _
    Public Property SimpleFrameStyle() As eStyleSimpleFrame
        Get
            Return mSimpleFrameStyle
        End Get
        Set(ByVal value As eStyleSimpleFrame)
            ' The value is kept by its number in a field typed eBackStyle and converted back by
            ' the getter, so OnPaint sees the same eStyleSimpleFrame value that was set.
            mSimpleFrameStyle = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Texture for the Image style; with no image set, that style draws no outline at all.
    ''' </summary>
    <Category("Erweiterte Effekte"), Description("Textur für einfache Rahmen um erweiterte Figuren")> _
    Public Property SimpleFrameImage() As Image
        Get
            Return mSimpleFrameImage
        End Get
        Set(ByVal value As Image)
            mSimpleFrameImage = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Pattern of the Brush style.
    ''' </summary>
    <Category("Erweiterte Effekte"), Description("Füllmuster für einfache Rahmen")> _
    Public Property SimpleFrameHatchBrush() As HatchStyle
        Get
            Return mSimpleFrameHatchBrush
        End Get
        Set(ByVal value As HatchStyle)
            mSimpleFrameHatchBrush = value
            RePaint()
        End Set
    End Property

    <Category("Erweiterte Effekte"), Description("Farbverlaufstyp")> _
    Public Property SimpleFrameGradientMode() As LinearGradientMode
        Get
            Return mSimpleFrameGradientMode
        End Get
        Set(ByVal value As LinearGradientMode)
            mSimpleFrameGradientMode = value
            ' Only the Gradient style uses this mode, so other styles skip the repaint; the stored
            ' value still applies once the style changes.
            If SimpleFrameStyle = eStyleSimpleFrame.Gradient Then
                RePaint()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Alpha applied to the pen colours of the Color and Gradient styles.
    ''' </summary>
    <Category("Erweiterte Effekte"), Description("Transparenzwert für einfache Rahmen")> _
    Public Property SimpleFrameAlphaBlending() As Byte
        Get
            Return mSimpleFrameAlphaBlending
        End Get
        Set(ByVal value As Byte)
            mSimpleFrameAlphaBlending = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Alpha applied to most pen colours in DrawFrame.
    ''' </summary>
    <Category("Frame"), Description("Durchscheinfaktor für einfache Rahmen")> _
    Public Property FrameAlphaBlending() As Byte
        Get
            Return mFrameAlphaBlending
        End Get
        Set(ByVal value As Byte)
            mFrameAlphaBlending = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Sets the alpha scale, ColorMatrix Matrix33, that DrawIcon applies to the picture.
    ''' </summary>
    <Category("Bildanzeige"), Description("Transparenzmodus für eingebundene Schaltflächengrafik")> _
    Public Property PictureTransparency() As ePictureTransparency
        Get
            Return mPictureTransparency
        End Get
        Set(ByVal value As ePictureTransparency)
            mPictureTransparency = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Chooses the value DrawIcon passes to SetGamma.
    ''' </summary>
    <Category("Bildanzeige"), Description("Gamma-Korrekturwert zu aktuell eingebundener Schaltflächengrafik")> _
    Public Property GammaCorrection() As eGammaCorrection
        Get
            Return mGammaCorrection
        End Get
        Set(ByVal value As eGammaCorrection)
            mGammaCorrection = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Chooses the offset of the grey picture copy drawn by DrawPictureShadow.
    ''' </summary>
    <Category("Bildanzeige"), Description("Schattierungsmodus für eingebundene Schaltflächengrafik")> _
    Public Property PictureShadowStyle() As ePictureShadowStyle
        Get
            Return mPictureShadowStyle
        End Get
        Set(ByVal value As ePictureShadowStyle)
            mPictureShadowStyle = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Any value other than None adds the centring translation in OnPaint; with a non-zero
    ''' RotationDegree it also drops the TextRightFromPicture shift and, on a control taller than
    ''' wide, makes the text rectangles square with side Height minus twice FreeBorder.
    ''' </summary>
    <Category("Schriftstil"), Description("Anordnung des gedrehten Textes bei aktivierter Rotation festlegen (bei Center sollte TextAlignment auf TopLeft gesetzt werden)")> _
    Public Property RotationType() As eRotationType
        Get
            Return mRotationType
        End Get
        Set(ByVal value As eRotationType)
            mRotationType = value
            RePaint()
        End Set
    End Property

    ''TextRotationType
    <Category("Bildanzeige"), Description("Beschriftungsrotationsmodus im grafischen Animationsmodus")> _
    Public Property TextRotationType() As eTextRotationType
        Get
            ' Only acted upon in TimerCtl_Tick, which changes RotationDegree by 5 on each tick.
            Return mTextRotationType
        End Get
        Set(ByVal value As eTextRotationType)
            mTextRotationType = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Checked in the hover and leave handlers, which toggle the underline of the control's Font.
    ''' </summary>
    <Category("Frame"), Description("Schriften automatisch im aktiven Modus unterstreichen")> _
    Public Property HotModeFontUnderline() As Boolean
        Get
            Return mHotModeFontUnderline
        End Get
        Set(ByVal value As Boolean)
            mHotModeFontUnderline = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' With HotMode set, OnPaint uses FontHighlightColor for the text while the pointer hovers.
    ''' </summary>
    <Category("Frame"), Description("Farbhervorhebung im aktiven Modus aktivieren")> _
    Public Property HotModeFontHighlight() As Boolean
        Get
            Return mHotModeFontHighlight
        End Get
        Set(ByVal value As Boolean)
            mHotModeFontHighlight = value
            RePaint()
        End Set
    End Property

    <Category("Frame"), Description("Farbe der Hervorhebung für Schriften im aktiven Modus")> _
    Public Property FontHighlightColor() As Color
        Get
            Return mFontHighlightColor
        End Get
        Set(ByVal value As Color)
            mFontHighlightColor = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Highest frame index rather than the number of frames: a 10-frame image gives 9, a
    ''' single-frame image or no image gives 0.
    ''' </summary>
    <Category("Bildanzeige"), Description("Anzahl der Bilder in der geladenen Bildsequenz")> _
    Public ReadOnly Property PictureCount() As Integer
        Get
            Return mFrameCount
        End Get
    End Property

    ''ActivePicture
    <RefreshProperties(RefreshProperties.All)> _
    <Category("Bildanzeige"), Description("aktuell angezeigtes Bild der Bildsequenz")> _
    Public Property ActivePicture() As Integer
        Get
            Return mActivePicture
        End Get
        Set(ByVal value As Integer)
            ' Accepts 0 to PictureCount inclusive, e.g. 0 to 9 for a 10-frame image.
            If value >= 0 And value <= PictureCount Then
                mActivePicture = value
                ' Only pictures whose PictureCount is above 0, i.e. two or more frames, get the
                ' frame switched, a repaint and PictureChanged. Otherwise only the stored index
                ' changes.
                If PictureCount > 0 Then
                    Picture.SelectActiveFrame(fd, Me.ActivePicture)
                    RePaint()
                    Me.Invalidate()
                    RaiseEvent PictureChanged(ActivePicture, PictureCount)
                End If
            Else
                ' Out-of-range values fall back to 0 without selecting a frame, repainting or
                ' raising PictureChanged.
                mActivePicture = 0
            End If
        End Set
    End Property

    ''AnimationMode
    <Category("Bildanzeige"), Description("Animationstyp")> _
    Public Property AnimationMode() As eAnimationMode
        Get
            Return mAnimationMode
        End Get
        Set(ByVal value As eAnimationMode)
            mAnimationMode = value
            ' Choosing a single-run mode rewinds to the start frame of its direction so the next
            ' run covers all frames; the timer itself is neither started nor stopped here.
            If value = eAnimationMode.rückwärts_einfach Then
                ActivePicture = PictureCount
            ElseIf value = eAnimationMode.vorwärts_einfach Then
                ActivePicture = 0
            End If
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Each tick first turns the text by 5 degrees when TextRotationType asks for it, then steps
    ''' the picture index by AnimationMode, repaints and raises the first and last events.
    ''' AnimationMode None stops both parts; a missing Picture stops only the stepping.
    ''' </summary>
    Private Sub TimerCtl_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCtl.Tick
        If AnimationMode = eAnimationMode.None Then Exit Sub
        If TextRotationType = eTextRotationType.Clock Then
            ' At 360 the step gives 365, which the RotationDegree setter turns into 0, so the
            ' angle runs 355, 360, 0, 5 and so on.
            If RotationDegree > 360 Then RotationDegree = 0
            RotationDegree += 5
        ElseIf TextRotationType = eTextRotationType.ClockReverse Then
            ' At 0 the angle is reset to 360 before subtracting, so it runs 5, 0, 355, 350 and so
            ' on.
            If RotationDegree <= 0 Then RotationDegree = 360
            RotationDegree -= 5
        End If
        If Picture Is Nothing Then Exit Sub
        Select Case AnimationMode
            Case eAnimationMode.vorwärts_endlos
                ' Wraps from the last index back to 0; each assignment goes through the
                ' ActivePicture setter, which switches the frame and raises PictureChanged.
                If ActivePicture >= 0 And ActivePicture < PictureCount Then
                    ActivePicture += 1
                Else
                    ActivePicture = 0
                End If
            Case eAnimationMode.rückwärts_endlos
                ' Steps down and wraps from 0 to PictureCount.
                If ActivePicture > 0 And ActivePicture <= PictureCount Then
                    ActivePicture -= 1
                Else
                    ActivePicture = PictureCount
                End If
            Case eAnimationMode.vorwärts_einfach
                ' At the last index the timer stops and the index rewinds to 0, ready for the next
                ' run.
                If ActivePicture >= 0 And ActivePicture < PictureCount Then
                    ActivePicture += 1
                Else
                    TimerCtl.Enabled = False
                    ActivePicture = 0
                End If
            Case eAnimationMode.rückwärts_einfach
                ' Backward counterpart: at 0 the timer stops and the index jumps to PictureCount.
                If ActivePicture > 0 And ActivePicture <= PictureCount Then
                    ActivePicture -= 1
                Else
                    TimerCtl.Enabled = False
                    ActivePicture = PictureCount
                End If
            Case eAnimationMode.zufällige_Bildfolge
                ActivePicture = GetRandomImage()
        End Select
        ' RePaint only invalidates, so the repaints requested by the setters during this tick and
        ' this one end in a single paint.
        RePaint()
        ' Both checks run after every step; with PictureCount 0 the index is 0 and also equals
        ' PictureCount, so both events fire.
        If ActivePicture = 0 Then
            RaiseEvent ShowFirstPicture()
        End If
        If ActivePicture = PictureCount Then
            RaiseEvent ShowLastPicture()
        End If
    End Sub

    ''AnimationInterval
    <Category("Bildanzeige"), Description("Interval für Bildumschaltung in Millisekunden")> _
    Public Property AnimationInterval() As Integer
        Get
            ' Interval of the timer in milliseconds, passed straight through.
            Return TimerCtl.Interval
        End Get
        Set(ByVal value As Integer)
            TimerCtl.Interval = value
        End Set
    End Property

    ''AnimationEnabled
    <Category("Bildanzeige"), Description("Animation aktiv und deaktiv schalten")> _
    Public Property AnimationEnabled() As Boolean
        Get
            ' Starts or stops the timer; the single-run modes also turn it off when they reach
            ' their end.
            Return TimerCtl.Enabled
        End Get
        Set(ByVal value As Boolean)
            TimerCtl.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Returns an index from 0 to PictureCount inclusive: Rnd gives a value in [0, 1), so with
    ''' PictureCount 9 the product lies in [0, 10) and Int yields 0 to 9.
    ''' </summary>
    Private Function GetRandomImage() As Integer
        Dim unbere_grenze = 0
        Dim obere_grenze = PictureCount
        ' Randomize reseeds from the system timer on every call.
        Randomize()
        Return Int(Rnd() * (obere_grenze - unbere_grenze + 1) + unbere_grenze)
    End Function

    'weiter im Bild
    Sub ShowNext()
        ' Manual step with the same wrap rule as vorwärts_endlos; the ActivePicture setter does
        ' the frame switch and raises PictureChanged.
        If ActivePicture >= 0 And ActivePicture < PictureCount Then
            ActivePicture += 1
        Else
            ActivePicture = 0
        End If
    End Sub

    'ein Bild zurück
    Sub ShowPrevious()
        ' Same wrap rule as rückwärts_endlos: from 0 it jumps to PictureCount.
        If ActivePicture > 0 And ActivePicture <= PictureCount Then
            ActivePicture -= 1
        Else
            ActivePicture = PictureCount
        End If
    End Sub

    'erstes Bild ansteuern
    Sub ShowFirst()
        ' Index 0 is always accepted; with one frame or no picture only the stored index changes.
        ActivePicture = 0
    End Sub

    'letztes Bild ansteuern
    Sub ShowLast()
        ' With a single frame or no picture nothing changes.
        If PictureCount > 0 Then
            ActivePicture = PictureCount
        End If
    End Sub

    'ein beliebiges Bild zufällig ansteuern
    Sub ShowRandom()
        ' Uses GetRandomImage, which may return the current index again.
        If PictureCount > 0 Then
            ActivePicture = GetRandomImage()
        End If
    End Sub

    ''' <summary>
    ''' Direction of the gradient pens in the Gradient frame styles.
    ''' </summary>
    <Category("Frame"), Description("Farbverlaufstyp für Rahmen")> _
    Public Property FrameGradientMode() As LinearGradientMode
        Get
            Return mFrameGradientMode
        End Get
        Set(ByVal value As LinearGradientMode)
            mFrameGradientMode = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Used when AutoTransparency is False, by DrawIcon and DrawNails on their bitmap copies.
    ''' </summary>
    <Category("Frame"), Description("Transparente Farbe in plazierten Grafiken/Symbolen")> _
    Public Property TransparencyColor() As Color
        Get
            Return mTransparencyColor
        End Get
        Set(ByVal value As Color)
            mTransparencyColor = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Takes the colour of pixel (1, 1), one pixel in from the top-left corner, as the transparent
    ''' colour; for a bitmap too small to have that pixel the call fails, the exception is caught
    ''' and the copy stays opaque.
    ''' </summary>
    <Category("Frame"), Description("Transparenzfarbe automatisch festlegen [Pixel(1,1)]")> _
    Public Property AutoTransparency() As Boolean
        Get
            Return mAutoTransparency
        End Get
        Set(ByVal value As Boolean)
            mAutoTransparency = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Reports mDrawFrame; DrawFrame draws nothing while it is False.
    ''' </summary>
    <Category("Frame"), Description("Rahmen wurde im HotMode gezeichnet (nur lesbar)")> _
    Public ReadOnly Property HasToDrawFrame() As Boolean
        Get
            Return mDrawFrame
        End Get
    End Property

    ''' <summary>
    ''' Read by DrawFrame only; the background shape is chosen separately by BackPathGradient.
    ''' </summary>
    <Category("Frame"), Description("vordefinierte Rahmentypen (einschl. 3D-Variationen)")> _
    Public Property FrameStyle() As eFrameStyle
        Get
            Return mFrameStyle
        End Get
        Set(ByVal value As eFrameStyle)
            mFrameStyle = value
            RePaint()
        End Set
    End Property

    <Category("Frame"), Description("HotMode (de)aktivieren")> _
    Public Overridable Property HotMode() As Boolean
        Get
            Return mHotMode
        End Get
        Set(ByVal value As Boolean)
            mHotMode = value
            ' Turning HotMode off makes the frame permanent; turning it on hides the frame until
            ' OnMouseHover sets mDrawFrame.
            If Not value Then
                mDrawFrame = True
            Else
                mDrawFrame = False
            End If
            RePaint()
        End Set
    End Property

    <Category("Frame"), Description("Bilddarstellung für HotMode")> _
    Public Property HotModePictureStyle() As eHotModePictureStyle
        Get
            Return mHotModePictureStyle
        End Get
        Set(ByVal value As eHotModePictureStyle)
            ' No repaint here; the zoom shows on the next paint while hovered.
            mHotModePictureStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Main colour of DrawFrame; in the 3D styles it draws the bottom and right edges of the outer
    ''' bevel.
    ''' </summary>
    <Category("Frame"), Description("Hauptrahmenfarbe")> _
    Public Property FrameColor() As Color
        Get
            Return mFrameColor
        End Get
        Set(ByVal value As Color)
            mFrameColor = value
            RePaint()
        End Set
    End Property

    <Category("Frame"), Description("Hauptrahmenfarbe für selektierten Button")> _
    Public Property SelectedFrameColor() As Color
        Get
            Return m_SelectedFrameColor
        End Get
        Set(ByVal value As Color)
            m_SelectedFrameColor = value
            RePaint()
        End Set
    End Property

    <Category("Frame"), Description("Hauptrahmenfarbe für disabled Button enabled = false")> _
    Public Property DisabledFrameColor() As Color
        Get
            Return m_DisabledFrameColor
        End Get
        Set(ByVal value As Color)
            m_DisabledFrameColor = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Second colour of DrawFrame: the inner outline of the Double styles, the end colour of
    ''' gradient pens, and every other edge of the polygon and button styles.
    ''' </summary>
    <Category("Frame"), Description("Schattenfarbe für 3D-Modi")> _
    Public Property FrameShadowColor() As Color
        Get
            Return mFrameShadowColor
        End Get
        Set(ByVal value As Color)
            mFrameShadowColor = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Number of nested 1-pixel lines in the rectangle, ellipse and 3D styles; pen width in the
    ''' polygon and button styles.
    ''' </summary>
    <Category("Frame"), Description("äußere bzw. Hauptrahmenlinienweite")> _
    Public Property OuterFrameWidth() As eFrameLineWidth
        Get
            Return mOuterFrameWidth
        End Get
        Set(ByVal value As eFrameLineWidth)
            mOuterFrameWidth = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Number of nested lines of the inner outline in the Double styles.
    ''' </summary>
    <Category("Frame"), Description("înnere bzw. Zweitfarbe für 3D-Rahmen")> _
    Public Property InnerFrameWidth() As eFrameLineWidth
        Get
            Return mInnerFrameWidth
        End Get
        Set(ByVal value As eFrameLineWidth)
            mInnerFrameWidth = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Gap in pixels between the outer and inner outline; the inner one starts FrameDistance +
    ''' OuterFrameWidth pixels in.
    ''' </summary>
    <Category("Frame"), Description("Rahmenabstand bei Doppelrahmentypen")> _
    Public Property FrameDistance() As eFrameLineWidth
        Get
            Return mFrameDistance
        End Get
        Set(ByVal value As eFrameLineWidth)
            mFrameDistance = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Inset of the frame from the control edges.
    ''' </summary>
    <Category("Frame"), Description("Freier Rahmenbereich für den Rahmen")> _
    Public Property FreeBorderFrame() As Integer
        Get
            Return mFreeBorderFrame
        End Get
        Set(ByVal value As Integer)
            mFreeBorderFrame = value
            RePaint()
        End Set
    End Property


    <Category("Schriftstil"), Description("Rotationswinkel in Grad festlegen")> _
    Public Property RotationDegree() As Short
        Get
            RotationDegree = m_Rotate
        End Get
        Set(ByVal Value As Short)
            ' Values outside 0 to 360 become 0 rather than being wrapped, so 370 gives 0, not 10,
            ' and -5 gives 0.
            If Value >= 0 And Value <= 360 Then
                m_Rotate = Value
                RePaint()
            Else
                m_Rotate = 0
                RePaint()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mapped to StringFormat alignment in OnPaint, which is used both for DrawString and for
    ''' AddString in the path-based effects.
    ''' </summary>
    <Category("Darstellung"), Description("Textausrichtung bestimmen")> _
    Public Shadows Property TextAlignment() As eTextAlignment
        Get
            Return m_TextAlignment
        End Get
        Set(ByVal value As eTextAlignment)
            m_TextAlignment = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Shifts the start of the text rectangles right by Height + 2 pixels when no rotation applies;
    ''' their width is left as it is.
    ''' </summary>
    <Category("Darstellung"), Description("Textverschiebung zu links angeordnetem Bild")> _
    Public Property TextRightFromPicture() As Boolean
        Get
            Return mTextRightFromPicture
        End Get
        Set(ByVal value As Boolean)
            mTextRightFromPicture = value
            RePaint()
        End Set
    End Property

    ''SmoothingMode
    Public Property SmoothingMode() As System.Drawing.Drawing2D.SmoothingMode
        Get
            ' Applied to the Graphics at the start of OnPaint; the setter doesn't invalidate, so a
            ' change shows with the next paint.
            Return mSmoothingMode
        End Get
        Set(ByVal value As System.Drawing.Drawing2D.SmoothingMode)
            mSmoothingMode = value
        End Set
    End Property

    ''' <summary>
    ''' Chooses the background fill in OnPaint; ColorOrImage leaves the area to the base background
    ''' painting.
    ''' </summary>
    <Category("Hintergrund"), Description("Hintergrundstil festlegen")> _
    Public Property BackStyle() As eBackStyle
        Get
            Return m_BackStyle
        End Get
        Set(ByVal value As eBackStyle)
            m_BackStyle = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Start colour of linear gradients and centre colour of path gradients for the Enabled state.
    ''' </summary>
    <Category("Hintergrund"), Description("Hauptfarbe für Hintergrundfarbverlauf festlegen")> _
    Public Property BackGradientMainColor() As Color
        Get
            Return m_BackGradientMainColor
        End Get
        Set(ByVal value As Color)
            m_BackGradientMainColor = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Taken instead of BackGradientMainColor when AuswahlStatus is Disabled.
    ''' </summary>
    <Category("Hintergrund"), Description("Hauptfarbe für Hintergrundfarbverlauf festlegen Auswahlstatus = Disabled")> _
    Public Property DisabledBackGradientMainColor() As Color
        Get
            Return m_DisabledBackGradientMainColor
        End Get
        Set(ByVal value As Color)
            m_DisabledBackGradientMainColor = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Taken instead of BackGradientMainColor when AuswahlStatus is Selected.
    ''' </summary>
    <Category("Hintergrund"), Description("Hauptfarbe für Hintergrundfarbverlauf festlegen, Auswahlstatus = Selected")> _
    Public Property SelectedBackGradientMainColor() As Color
        Get
            Return m_SelectedBackGradientMainColor
        End Get
        Set(ByVal value As Color)
            m_SelectedBackGradientMainColor = value
            RePaint()
        End Set
    End Property



    ''' <summary>
    ''' End colour of linear gradients and surround colour of path gradients for the Enabled state.
    ''' </summary>
    <Category("Hintergrund"), Description("Zusatzfarbe für Hintergrundfarbverlauf")> _
    Public Property BackGradientColor() As Color
        Get
            Return m_BackGradColor
        End Get
        Set(ByVal value As Color)
            m_BackGradColor = value
            ' Only gradient backgrounds use this colour, so ColorOrImage skips the repaint; the
            ' value still applies once BackStyle changes.
            If BackStyle <> eBackStyle.ColorOrImage Then RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Disabled-state counterpart of BackGradientColor; the repaint check looks at BackStyle, not
    ''' at AuswahlStatus.
    ''' </summary>
    <Category("Hintergrund"), Description("Zusatzfarbe für Hintergrundfarbverlauf Auswahlstatus = Disabled")> _
    Public Property DisabledBackGradientColor() As Color
        Get
            Return m_DisabledBackGradColor
        End Get
        Set(ByVal value As Color)
            m_DisabledBackGradColor = value
            If BackStyle <> eBackStyle.ColorOrImage Then RePaint()
        End Set
    End Property
    ''' <summary>
    ''' Selected-state counterpart of BackGradientColor, with the same repaint check.
    ''' </summary>
    <Category("Hintergrund"), Description("Zusatzfarbe für Hintergrundfarbverlauf , Auswahlstatus = Selected")> _
    Public Property SelectedBackGradientColor() As Color
        Get
            Return m_SelectedBackGradColor
        End Get
        Set(ByVal value As Color)
            m_SelectedBackGradColor = value
            If BackStyle <> eBackStyle.ColorOrImage Then RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Direction of the linear background gradient, used for LinearGradientColor and for the linear
    ''' fill of a path shape.
    ''' </summary>
    <Category("Hintergrund"), Description("Farbverlaufstyp")> _
    Public Property BackGradientMode() As LinearGradientMode
        Get
            Return m_BackGradientMode
        End Get
        Set(ByVal value As LinearGradientMode)
            m_BackGradientMode = value
            If BackStyle <> eBackStyle.ColorOrImage Then RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Shape built by GetGradientPath for PathGradientColor; the repaint also fires under
    ''' LinearGradientColor, which doesn't use the shape.
    ''' </summary>
    <Category("Hintergrund"), Description("Spezialfarbverlaufstyp")> _
    Public Property BackPathGradient() As eBackPathGradient
        Get
            Return m_BackPathGradient
        End Get
        Set(ByVal value As eBackPathGradient)
            m_BackPathGradient = value
            If BackStyle <> eBackStyle.ColorOrImage Then RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Where GetGradientPath puts the centre colour of the path gradient brush.
    ''' </summary>
    <Category("Hintergrund"), Description("Punkt für Farbverlaufszentrierung")> _
    Public Property EllipseCenterPoint() As eCenterpoint
        Get
            Return m_CenterPoint
        End Get
        Set(ByVal value As eCenterpoint)
            m_CenterPoint = value
            If BackStyle <> eBackStyle.ColorOrImage Then RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Width cut of the Hexagon and Octagon shapes, both in the background and in DrawFrame.
    ''' </summary>
    <Category("Hintergrund"), Description("Dehnmodus für gestreckte Vielecke (Wide)")> _
    Public Property PolygonWideMode() As eWideMode
        Get
            Return m_WideMode
        End Get
        Set(ByVal value As eWideMode)
            m_WideMode = value
            If BackStyle <> eBackStyle.ColorOrImage Then RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Arc layout used when BackPathGradient is Arc.
    ''' </summary>
    <Category("Hintergrund"), Description("Hintergrundmodus für Kreisbögen (Arc)")> _
    Public Property ArcMode() As eArcMode
        Get
            Return m_ArcMode
        End Get
        Set(ByVal value As eArcMode)
            m_ArcMode = value
            If BackStyle <> eBackStyle.ColorOrImage Then RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Inset of the text, the picture and the nails from the control edges.
    ''' </summary>
    <Category("3D-Darstellung"), Description("Festlegung des freien Rahmenbereiches")> _
    Public Property FreeBorder() As Integer
        Get
            Return m_FreeBorder
        End Get
        Set(ByVal Value As Integer)
            m_FreeBorder = Value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Colour of the shadow text and of the effect fills.
    ''' </summary>
    <Category("Darstellung"), Description("Farbe für Schattenschrift")> _
    Public Property ShadowColor() As Color
        Get
            ShadowColor = m_sColor
        End Get
        Set(ByVal Value As Color)
            m_sColor = Value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Shown in the designer and saved with the form; setting it repaints.
    ''' </summary>
    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), RefreshProperties(RefreshProperties.Repaint)> _
    Public Overrides Property Text() As String
        Get
            Text = m_Text
        End Get
        Set(ByVal Value As String)
            m_Text = Value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Shadow x offset for Mode3D UserDefined; negative values put the shadow left of the text.
    ''' </summary>
    <Category("3D-Darstellung"), Description("X-Verschiebung in Pixeln")> _
    Public Property DistanceX() As Integer
        Get
            DistanceX = m_xDist
        End Get
        Set(ByVal Value As Integer)
            m_xDist = Value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Shadow y offset for Mode3D UserDefined; negative values put the shadow above the text.
    ''' </summary>
    <Category("3D-Darstellung"), Description("Y-Verschiebung in Pixeln")> _
    Public Property DistanceY() As Integer
        Get
            DistanceY = m_yDist
        End Get
        Set(ByVal Value As Integer)
            m_yDist = Value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Chooses the shadow offset that OnPaint computes.
    ''' </summary>
    <Category("3D-Darstellung"), Description("Wahl vordefinierter und benutzerdefinierter 3D-Stile")> _
    Public Property Mode3D() As eMode3D
        Get
            Return m_Mode3D
        End Get
        Set(ByVal value As eMode3D)
            m_Mode3D = value
            RePaint()
        End Set
    End Property


    ''' <summary>
    ''' Chooses the branch of OnPaint that draws the text; SpecialEffects take effect only under
    ''' SolidColor.
    ''' </summary>
    <Category("Schriftstil"), Description("Fülltyp für Schriften")> _
    Public Property BrushType() As eBrushType
        Get
            Return m_BrushType
        End Get
        Set(ByVal value As eBrushType)
            m_BrushType = value
            RePaint()
        End Set
    End Property


    ''' <summary>
    ''' Alpha for the text colours and for the background gradient colours.
    ''' </summary>
    <Category("Schriftstil"), Description("Transparenzwert für Schriftausgaben")> _
    Public Property AlphaBlending() As Byte
        Get
            Return m_AlphaBlending
        End Get
        Set(ByVal value As Byte)
            m_AlphaBlending = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Mirror transform added in OnPaint before the text is drawn.
    ''' </summary>
    <Category("Schriftstil"), Description("Spiegeleffekte für Textausgaben")> _
    Public Property MirrorEffects() As eMirrorEffects
        Get
            Return m_MirrorEffects
        End Get
        Set(ByVal value As eMirrorEffects)
            m_MirrorEffects = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Path-based text effects, read only when BrushType is SolidColor.
    ''' </summary>
    <Category("Schriftstil"), Description("Spezialeffekte für Textausgaben")> _
    Public Property SpecialEffects() As eSpecialEffect
        Get
            Return m_SpecialEffect
        End Get
        Set(ByVal value As eSpecialEffect)
            m_SpecialEffect = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Amount of edge narrowing for StretchTop and StretchBottom, based on the width, and for
    ''' StretchLeft and StretchRight, based on the height.
    ''' </summary>
    <Category("Schriftstil"), Description("Streckfaktor für gestreckte Textausgaben")> _
    Public Property StretchFactor() As eStretchFactor
        Get
            Return m_StretchFactor
        End Get
        Set(ByVal value As eStretchFactor)
            m_StretchFactor = value
            RePaint()
        End Set
    End Property


    ''' <summary>
    ''' Fill of the text body in FillEffectFont.
    ''' </summary>
    <Category("Schriftstil"), Description("Füllstil bei Effektschriften (Übernahme der Shadow-Eigenschaften)")> _
    Public Property EffectFill() As eEffectFill
        Get
            Return m_EffectFill
        End Get
        Set(ByVal value As eEffectFill)
            m_EffectFill = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Direction of the text gradients and of the gradient effect fill.
    ''' </summary>
    <Category("Farbverlauf"), Description("Farbverlaufstyp")> _
    Public Property GradientMode() As LinearGradientMode
        Get
            Return m_GradientMode
        End Get
        Set(ByVal value As LinearGradientMode)
            m_GradientMode = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Second colour of the foreground text gradient and hatch background of the foreground text.
    ''' </summary>
    <Category("Farbverlauf"), Description("Zusatzfarbe für Farbverlauf der Vordergrundschrift")> _
    Public Property GradientMainColor() As Color
        Get
            Return m_tGradColor
        End Get
        Set(ByVal value As Color)
            m_tGradColor = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Second colour of the shadow gradient and hatch background of the shadow text and of hatch
    ''' effect fills.
    ''' </summary>
    <Category("Farbverlauf"), Description("Zusatzfarbe für Farbverlauf der Schattenschrift")> _
    Public Property GradientShadowColor() As Color
        Get
            Return m_sGradColor
        End Get
        Set(ByVal value As Color)
            m_sGradColor = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Texture of the foreground text for BrushType TextureBrush; without an image the text is
    ''' drawn in the font colour.
    ''' </summary>
    <Category("Schriftfüllung"), Description("Vordergrund-Textur")> _
    Public Property BrushImage() As Image
        Get
            Return m_BrushImage
        End Get
        Set(ByVal value As Image)
            m_BrushImage = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Texture of the shadow text and of ShadowTextureBrush effect fills; without an image
    ''' ShadowColor is used.
    ''' </summary>
    <Category("Schriftfüllung"), Description("Hintergrund-Textur (Schatten)")> _
    Public Property BrushShadowImage() As Image
        Get
            Return m_BrushShadowImage
        End Get
        Set(ByVal value As Image)
            m_BrushShadowImage = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Hatch pattern of the foreground text for BrushType HatchBrush.
    ''' </summary>
    <Category("Schriftfüllung"), Description("Vordergrund-Füllmuster")> _
    Public Property MainHatchBrush() As HatchStyle
        Get
            Return m_MainHatchBrush
        End Get
        Set(ByVal value As HatchStyle)
            m_MainHatchBrush = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Hatch pattern of the shadow text and of hatch effect fills.
    ''' </summary>
    <Category("Schriftfüllung"), Description("Hintergrund-Füllmuster")> _
    Public Property ShadowHatchBrush() As HatchStyle
        Get
            Return m_ShadowHatchBrush
        End Get
        Set(ByVal value As HatchStyle)
            m_ShadowHatchBrush = value
            RePaint()
        End Set
    End Property

    <Category("Bildanzeige"), Description("Bildsymbol")> _
    Public Overridable Property Picture() As Bitmap
        Get
            Return m_Picture
        End Get
        Set(ByVal value As Bitmap)
            m_Picture = value
            If Not value Is Nothing Then
                ' fd keeps the first frame dimension for later SelectActiveFrame calls;
                ' mFrameCount becomes the count minus one, so 10 frames give 9.
                fd = New Drawing.Imaging.FrameDimension(value.FrameDimensionsList(0))
                mFrameCount = -1 + value.GetFrameCount(fd)
            Else
                mFrameCount = 0
            End If
            ' The stored index returns to 0 directly, so no frame is selected and no
            ' PictureChanged is raised here.
            mActivePicture = 0
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Image stamped by DrawNails at the positions chosen by NailAlignment.
    ''' </summary>
    <Category("Bildanzeige"), Description("Bildsymbol")> _
    Public Property NailPicture() As Bitmap
        Get
            Return m_NailPicture
        End Get
        Set(ByVal value As Bitmap)
            m_NailPicture = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Placement of the picture in DrawIcon.
    ''' </summary>
    <Category("Bildanzeige"), Description("Bildsymbolausrichtung")> _
    Public Property PictureAlignment() As eTextAlignment
        Get
            Return m_PictureAlignment
        End Get
        Set(ByVal value As eTextAlignment)
            m_PictureAlignment = value
            RePaint()
        End Set
    End Property

    ''' <summary>
    ''' Placement of the nail images in DrawNails.
    ''' </summary>
    <Category("Bildanzeige"), Description("Nagelsymbolpositionierung")> _
    Public Property NailAlignment() As eNailAlignment
        Get
            Return m_NailAlignment
        End Get
        Set(ByVal value As eNailAlignment)
            m_NailAlignment = value
            RePaint()
        End Set
    End Property

    <Category("Information"), Description("Copyright")> _
    Public ReadOnly Property Copyright() As String
        Get
            Return "(c)2006 TELTEREL"
        End Get
    End Property

    <Category("Information"), Description("Information")> _
    Public ReadOnly Property Information() As String
        Get
            Return "variable Buttons"
        End Get
    End Property

#End Region

#Region "PrivateSubs"

    ''' <summary>
    ''' Every setter goes through here; Invalidate only marks the control for repainting, so several
    ''' changes in a row end in one paint.
    ''' </summary>
    Private Sub RePaint()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Paints in layers, later ones over earlier ones: background shape and its outline, picture,
    ''' shadow text, foreground text, nails, frame. Text rectangles, brushes and transforms are
    ''' rebuilt from the properties on every call; nothing is kept between paints.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The base call raises the Paint event, so handlers of that event draw beneath everything
        ' below.
        MyBase.OnPaint(e)
        Dim gp As New GraphicsPath
        e.Graphics.SmoothingMode = SmoothingMode
        ' Background area of full width starting FreeBackHeader pixels down; a 100x40 control with
        ' header 10 gives (0, 10, 100, 30).
        Dim rectT As New RectangleF(0, 0 + FreeBackHeader, Me.Width, Me.Height - FreeBackHeader)
        ' A zero or negative width or height, as for a collapsed control or a header left larger
        ' than a later, smaller height, skips the background.
        If rectT.Height > 0 And rectT.Width > 0 Then
            If BackStyle = eBackStyle.LinearGradientColor Then

                ' Linear gradient from the state's main colour to its second colour across the
                ' area, both with AlphaBlending.
                Dim backBr As New LinearGradientBrush(rectT, Color.FromArgb(AlphaBlending, getBackGradientMainColor), Color.FromArgb(AlphaBlending, getBackGradientColor), BackGradientMode)
                e.Graphics.FillRectangle(backBr, rectT)
                backBr.Dispose()
            ElseIf BackStyle = eBackStyle.PathGradientColor Then
                ' Here GetGradientPath is called for the outline it returns in gp, and the shape
                ' is filled with the linear brush; in the other branch the path gradient brush
                ' paints rectT, and such a brush colours only the inside of its path.
                If UseLinearGradientInExtendedMode Then
                    GetGradientPath(BackPathGradient, rectT, gp)
                    e.Graphics.FillPath(GetLinearPath(rectT), gp)
                Else
                    e.Graphics.FillRectangle(GetGradientPath(BackPathGradient, rectT, gp), rectT)
                End If
                ' The outline is stroked along gp, the shape outline produced by GetGradientPath
                ' above.
                If DrawSimpleFrame Then
                    Select Case SimpleFrameStyle
                        Case eStyleSimpleFrame.Color
                            Dim b As New SolidBrush(Color.FromArgb(SimpleFrameAlphaBlending, SimpleFrameColor))
                            Dim FramePen As New Pen(b, SimpleFrameWidth)
                            e.Graphics.DrawPath(FramePen, gp)
                        Case eStyleSimpleFrame.Gradient
                            Dim b As New Drawing2D.LinearGradientBrush(rectT, Color.FromArgb(SimpleFrameAlphaBlending, SimpleFrameColor), Color.FromArgb(SimpleFrameAlphaBlending, SimpleFrameSecondColor), SimpleFrameGradientMode)
                            Dim FramePen As New Pen(b, SimpleFrameWidth)
                            e.Graphics.DrawPath(FramePen, gp)
                        Case eStyleSimpleFrame.Brush
                            Dim b As New HatchBrush(SimpleFrameHatchBrush, SimpleFrameColor, SimpleFrameSecondColor)
                            Dim FramePen As New Pen(b, SimpleFrameWidth)
                            e.Graphics.DrawPath(FramePen, gp)
                        Case eStyleSimpleFrame.Image
                            If SimpleFrameImage IsNot Nothing Then
                                Dim br As New TextureBrush(SimpleFrameImage)
                                Dim FramePen As New Pen(br, SimpleFrameWidth)
                                e.Graphics.DrawPath(FramePen, gp)
                            End If
                    End Select
                End If
            End If
        End If
        ' The picture goes first so the text draws over it.
        Me.DrawIcon(e.Graphics)
        Dim pdx As Integer, pdy As Integer
        ' pdx and pdy move rectO, the shadow rectangle, relative to rect.
        Select Case Mode3D
            Case eMode3D.None
                pdx = 0 : pdy = 0
            Case eMode3D.Raised
                pdx = 1 : pdy = 1
            Case eMode3D.Sunken
                pdx = -1 : pdy = -1
            Case eMode3D.RaisedByFontSize
                ' Offset from the font size: Size 12 gives 12 \ 4 = 3, then 3 \ 2 = 1; Size 24
                ' gives 6 \ 2 = 3. Integer division rounds the Single size to a whole number
                ' first.
                pdx = Me.Font.Size \ 4 \ 2 : pdy = Me.Font.Size \ 4 \ 2
            Case eMode3D.SunkenByFontSize
                pdx = -(Me.Font.Size \ 4 \ 2) : pdy = -(Me.Font.Size \ 4 \ 2)
            Case eMode3D.ShadowLeft
                pdx = -1 : pdy = 0
            Case eMode3D.ShadowRight
                pdx = 1 : pdy = 0
            Case eMode3D.ShadowTop
                pdx = 0 : pdy = -1
            Case eMode3D.ShadowBottom
                pdx = 0 : pdy = 1
            Case eMode3D.ShadowLeftByFontSize
                pdx = -(Me.Font.Size \ 4 \ 2) : pdy = 0
            Case eMode3D.ShadowRightByFontSize
                pdx = Me.Font.Size \ 4 \ 2 : pdy = 0
            Case eMode3D.ShadowTopByFontSize
                pdx = 0 : pdy = -(Me.Font.Size \ 4 \ 2)
            Case eMode3D.ShadowBottomByFontSize
                pdx = 0 : pdy = Me.Font.Size \ 4 \ 2
            Case eMode3D.UserDefined
                pdx = DistanceX : pdy = DistanceY
        End Select

        Dim xFloat As Integer = 0
        ' Leaves room for a picture at the left; used only in the first rectangle branch below.
        If TextRightFromPicture Then xFloat = Me.Height + 2
        Dim rect As New RectangleF, rectO As New RectangleF
        If RotationType = eRotationType.None Or RotationDegree = 0 Then
            ' rectO is rect moved by the shadow offset and also grown by it: FreeBorder 2 on a
            ' 100x30 control with Raised gives rect (2, 2, 96, 26) and rectO (3, 3, 97, 27).
            rect = New RectangleF(0 + FreeBorder + xFloat, 0 + FreeBorder, Me.Width - 2 * FreeBorder, Me.Height - 2 * FreeBorder)
            rectO = New RectangleF(0 + FreeBorder + pdx + xFloat, 0 + FreeBorder + pdy, Me.Width - 2 * FreeBorder + pdx, Me.Height - 2 * FreeBorder + pdy)
        ElseIf Me.Width >= Me.Height Then
            ' With rotation the text rectangles ignore xFloat.
            rect = New RectangleF(0 + FreeBorder, 0 + FreeBorder, Me.Width - 2 * FreeBorder, Me.Height - 2 * FreeBorder)
            rectO = New RectangleF(0 + FreeBorder + pdx, 0 + FreeBorder + pdy, Me.Width - 2 * FreeBorder + pdx, Me.Height - 2 * FreeBorder + pdy)
        ElseIf Me.Width < Me.Height Then
            ' Taller than wide: the width takes the height, so the rectangle is square and rotated
            ' text has room along its length.
            rect = New RectangleF(0 + FreeBorder, 0 + FreeBorder, Me.Height - 2 * FreeBorder, Me.Height - 2 * FreeBorder)
            rectO = New RectangleF(0 + FreeBorder + pdx, 0 + FreeBorder + pdy, Me.Height - 2 * FreeBorder + pdx, Me.Height - 2 * FreeBorder + pdy)
        End If
        ' Shared by the DrawString and AddString calls, so both place the text the same way within
        ' rect or rectO.
        Dim sTalign As New StringFormat

        Select Case TextAlignment
            Case eTextAlignment.TopLeft
                sTalign.Alignment = StringAlignment.Near
                sTalign.LineAlignment = StringAlignment.Near
            Case eTextAlignment.TopCenter
                sTalign.Alignment = StringAlignment.Center
                sTalign.LineAlignment = StringAlignment.Near
            Case eTextAlignment.TopRight
                sTalign.Alignment = StringAlignment.Far
                sTalign.LineAlignment = StringAlignment.Near
            Case eTextAlignment.MiddleLeft
                sTalign.Alignment = StringAlignment.Near
                sTalign.LineAlignment = StringAlignment.Center
            Case eTextAlignment.MiddleCenter
                sTalign.Alignment = StringAlignment.Center
                sTalign.LineAlignment = StringAlignment.Center
            Case eTextAlignment.MiddleRight
                sTalign.Alignment = StringAlignment.Far
                sTalign.LineAlignment = StringAlignment.Center
            Case eTextAlignment.BottomLeft
                sTalign.Alignment = StringAlignment.Near
                sTalign.LineAlignment = StringAlignment.Far
            Case eTextAlignment.BottomCenter
                sTalign.Alignment = StringAlignment.Center
                sTalign.LineAlignment = StringAlignment.Far
            Case eTextAlignment.BottomRight
                sTalign.Alignment = StringAlignment.Far
                sTalign.LineAlignment = StringAlignment.Far
        End Select

        Dim sText As String = Text

        ' Centring for rotated text: the Graphics is moved so the measured box of length l and
        ' height h, turned by the angle, sits in the middle of the client area.
        If Not RotationType = eRotationType.None Then
            Dim l As Double, h As Double
            l = e.Graphics.MeasureString(sText, Font).Width
            h = e.Graphics.MeasureString(sText, Font).Height
            Dim winkel As Double
            winkel = Me.RotationDegree / 180 * PI
            Dim tx As Single, ty As Single
            ' For a 200x50 control with l 100 and h 20: at 0 degrees tx = 50 and ty = 15; at 90
            ' degrees tx = (200 + 20) / 2 = 110 and ty = (50 - 100) / 2 = -25.
            tx = (Me.ClientRectangle.Width + h * Math.Sin(winkel) - l * Math.Cos(winkel)) / 2
            ty = (Me.ClientRectangle.Height - h * Math.Cos(winkel) - l * Math.Sin(winkel)) / 2
            e.Graphics.TranslateTransform(tx, ty)
        End If
        ' Applied for every RotationType, so None with a non-zero angle turns the text about the
        ' top-left corner.
        e.Graphics.RotateTransform(Me.RotationDegree)

        'Nach vorn Spiegeln
        If Me.MirrorEffects = eMirrorEffects.Horizontal Then
            ' Transforms added later act first on drawing coordinates, so the mirror flips the
            ' text inside the control box before rotation and translation; Horizontal maps y to
            ' Height - y.
            e.Graphics.TranslateTransform(0, Me.Height)
            e.Graphics.ScaleTransform(1, -1)
        ElseIf Me.MirrorEffects = eMirrorEffects.Vertical Then
            e.Graphics.TranslateTransform(Me.Width, 0)
            e.Graphics.ScaleTransform(-1, 1)
        ElseIf Me.MirrorEffects = eMirrorEffects.HoricontalVertical Then
            e.Graphics.TranslateTransform(Me.Width, Me.Height)
            e.Graphics.ScaleTransform(-1, -1)
        End If

        Dim vFontColor As Color = Me.ForeColor
        ' Highlight only while hovered in HotMode, since mDrawFrame is True then.
        If HotMode And mDrawFrame And HotModeFontHighlight Then vFontColor = FontHighlightColor

        If BrushType = eBrushType.SolidColor Then
            Dim gPath As New Drawing2D.GraphicsPath
            ' AddString takes the em size in pixels, not points: 12 pt at 96 dpi gives 96 * 12 /
            ' 72 = 16.
            Dim szF = e.Graphics.DpiX * Font.SizeInPoints / 72
            Select Case SpecialEffects
                Case eSpecialEffect.Outlined
                    ' The outline is drawn first and FillEffectFont then fills the same path,
                    ' covering the inner half of the stroke.
                    gPath.AddString(sText, Font.FontFamily, Font.Style, szF, rect, sTalign)
                    If Font.Bold Then
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 2), gPath)
                    Else

                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 1), gPath)
                    End If
                    FillEffectFont(e.Graphics, gPath)
                Case eSpecialEffect.StretchTop
                    gPath.AddString(sText, Font.FontFamily, Font.Style, szF, rect, sTalign)
                    ' The top edge of the target shape is narrowed to the middle third, widened by
                    ' wert on each side; width 400 with Standard gives wert 40 and a top edge from
                    ' 93 to 306.
                    Dim wert = GetStretchFactorHorizontal()
                    Dim pt(3) As PointF
                    pt(0) = New PointF(-wert + Me.Width \ 3, FreeBorder)
                    pt(1) = New PointF(2 * (Me.Width \ 3) + wert, FreeBorder)
                    pt(2) = New PointF(FreeBorder, Me.Height - FreeBorder)
                    pt(3) = New PointF(Me.Width - FreeBorder, Me.Height - FreeBorder)
                    ' Warp maps the path's bounding box onto the quadrilateral pt(0) upper left,
                    ' pt(1) upper right, pt(2) lower left, pt(3) lower right.
                    gPath.Warp(pt, gPath.GetBounds)
                    If Font.Bold Then
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 2), gPath)
                    Else
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 1), gPath)
                    End If
                    FillEffectFont(e.Graphics, gPath)
                Case eSpecialEffect.StretchLeft
                    gPath.AddString(sText, Font.FontFamily, Font.Style, szF, rect, sTalign)
                    ' The right edge spans only the middle third of the height plus wert at each
                    ' end, so the text shrinks towards the right; height 60 gives wert 0 and a
                    ' right edge from 20 to 40.
                    Dim wert = GetStretchFactorVertical()
                    Dim pt(3) As PointF
                    pt(0) = New PointF(FreeBorder, FreeBorder)
                    pt(1) = New PointF(Me.Width - FreeBorder, Me.Height \ 3 - wert)
                    pt(2) = New PointF(FreeBorder, Me.Height - FreeBorder)
                    pt(3) = New PointF(Me.Width - FreeBorder, 2 * (Me.Height \ 3) + wert)
                    gPath.Warp(pt, gPath.GetBounds)
                    If Font.Bold Then
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 2), gPath)
                    Else
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 1), gPath)
                    End If
                    FillEffectFont(e.Graphics, gPath)
                Case eSpecialEffect.StretchRight
                    gPath.AddString(sText, Font.FontFamily, Font.Style, szF, rect, sTalign)
                    Dim wert = GetStretchFactorVertical()
                    Dim pt(3) As PointF

                    ' Counterpart of StretchLeft: here the left edge is the short one.
                    pt(0) = New PointF(FreeBorder, Me.Height \ 3 - wert)
                    pt(1) = New PointF(Me.Width - FreeBorder, FreeBorder)
                    pt(2) = New PointF(FreeBorder, 2 * (Me.Height \ 3) + wert)
                    pt(3) = New PointF(Me.Width - FreeBorder, Me.Height - FreeBorder)
                    gPath.Warp(pt, gPath.GetBounds)
                    If Font.Bold Then
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 2), gPath)
                    Else
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 1), gPath)
                    End If
                    FillEffectFont(e.Graphics, gPath)
                Case eSpecialEffect.StretchBottom
                    gPath.AddString(sText, Font.FontFamily, Font.Style, szF, rect, sTalign)
                    Dim wert = GetStretchFactorHorizontal()
                    Dim pt(3) As PointF
                    pt(0) = New PointF(FreeBorder, FreeBorder)
                    pt(1) = New PointF(Me.Width - FreeBorder, FreeBorder)
                    ' Bottom edge narrowed in the same way as the top edge of StretchTop.
                    pt(2) = New PointF(-wert + Me.Width \ 3, Me.Height - FreeBorder)
                    pt(3) = New PointF(2 * (Me.Width \ 3) + wert, Me.Height - FreeBorder)
                    gPath.Warp(pt, gPath.GetBounds)
                    If Font.Bold Then
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 2), gPath)
                    Else
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 1), gPath)
                    End If
                    FillEffectFont(e.Graphics, gPath)
                Case eSpecialEffect.StretchClient
                    gPath.AddString(sText, Font.FontFamily, Font.Style, szF, rect, sTalign)

                    Dim pt(3) As PointF
                    ' The text outline is scaled to fill the client area inside FreeBorder,
                    ' whatever its size or alignment.
                    pt(0) = New PointF(FreeBorder, FreeBorder)
                    pt(1) = New PointF(Me.Width - FreeBorder, FreeBorder)
                    pt(2) = New PointF(FreeBorder, Me.Height - FreeBorder)
                    pt(3) = New PointF(Me.Width - FreeBorder, Me.Height - FreeBorder)
                    gPath.Warp(pt, gPath.GetBounds)
                    If Font.Bold Then
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 2), gPath)
                    Else
                        e.Graphics.DrawPath(New Pen(Color.FromArgb(AlphaBlending, vFontColor), 1), gPath)
                    End If
                    FillEffectFont(e.Graphics, gPath)
                Case Else
                    ' Plain strings: the shadow at rectO first, then the foreground at rect over
                    ' it; with Mode3D None both coincide and only the foreground shows, unless
                    ' AlphaBlending lets the shadow through.
                    Dim ForeBr As Brush = New SolidBrush(Color.FromArgb(AlphaBlending, vFontColor))
                    Dim shadowbr As Brush = New SolidBrush(Color.FromArgb(AlphaBlending, ShadowColor))
                    e.Graphics.DrawString(sText, Font, shadowbr, rectO, sTalign)
                    e.Graphics.DrawString(sText, Font, ForeBr, rect, sTalign)
                    ForeBr.Dispose()
                    shadowbr.Dispose()
            End Select
            gPath.Dispose()
        End If

        If BrushType = eBrushType.GradientColor Then
            ' The gradient spans the whole control, so the colour a glyph gets depends on where it
            ' sits in the control, unlike the gradient effect fill, which spans only the text
            ' path.
            Dim gRect As New RectangleF
            gRect.X = 0
            gRect.Y = 0
            gRect.Height = Me.Height
            gRect.Width = Me.Width
            ' Foreground runs from the font or highlight colour to GradientMainColor, shadow from
            ' ShadowColor to GradientShadowColor, both in GradientMode direction.
            Dim fBr As New LinearGradientBrush(gRect, Color.FromArgb(AlphaBlending, vFontColor), Color.FromArgb(AlphaBlending, GradientMainColor), GradientMode)
            Dim sBr As New LinearGradientBrush(gRect, Color.FromArgb(AlphaBlending, ShadowColor), Color.FromArgb(AlphaBlending, GradientShadowColor), GradientMode)
            e.Graphics.DrawString(sText, Font, sBr, rectO, sTalign)
            e.Graphics.DrawString(sText, Font, fBr, rect, sTalign)
            fBr.Dispose()
            sBr.Dispose()
        ElseIf BrushType = eBrushType.TextureBrush Then
            ' Missing textures fall back to solid ShadowColor for the shadow and the font colour
            ' for the foreground.
            If BrushShadowImage Is Nothing Then
                Dim sbr As New SolidBrush(ShadowColor)
                e.Graphics.DrawString(sText, Font, sbr, rectO, sTalign)
            Else
                Dim sbr As New TextureBrush(BrushShadowImage)
                e.Graphics.DrawString(sText, Font, sbr, rectO, sTalign)
            End If
            If BrushImage Is Nothing Then
                Dim fbr As New SolidBrush(vFontColor)
                e.Graphics.DrawString(sText, Font, fbr, rect, sTalign)
            Else
                Dim fbr As New TextureBrush(BrushImage)
                e.Graphics.DrawString(sText, Font, fbr, rect, sTalign)
            End If
        ElseIf BrushType = eBrushType.HatchBrush Then
            ' Hatch foreground is the layer's text colour, its background the layer's gradient
            ' colour.
            Dim fBr As New HatchBrush(MainHatchBrush, vFontColor, GradientMainColor)
            Dim sBr As New HatchBrush(ShadowHatchBrush, ShadowColor, GradientShadowColor)
            e.Graphics.DrawString(sText, Font, sBr, rectO, sTalign)
            e.Graphics.DrawString(sText, Font, fBr, rect, sTalign)
            fBr.Dispose()
            sBr.Dispose()
        End If

        e.Graphics.RotateTransform(-Me.RotationDegree)

        ' Back to the identity transform, so DrawNails and the DrawFrame call after it work in
        ' plain control coordinates, unrotated and unmirrored; the frame is the last layer.
        e.Graphics.ResetTransform()
        Me.DrawNails(e.Graphics)

        ''Grafik Rahmen
        Me.DrawFrame(e.Graphics)
        sTalign.Dispose()
        gp.Dispose()

    End Sub

    ''' <summary>
    ''' Picks the main colour of the current AuswahlStatus; a value outside the three cases ends
    ''' without Return and yields the default Color.
    ''' </summary>
    Private Function getBackGradientMainColor() As Color
        Select Case Me.AuswahlStatus
            Case enAuswahlStatus.Enabled
                Return BackGradientMainColor
            Case enAuswahlStatus.Selected
                Return SelectedBackGradientMainColor
            Case enAuswahlStatus.Disabled
                Return DisabledBackGradientMainColor
        End Select
    End Function

    ''' <summary>
    ''' Second-colour counterpart of getBackGradientMainColor, with the same fallback.
    ''' </summary>
    Private Function getBackGradientColor() As Color
        Select Case Me.AuswahlStatus
            Case enAuswahlStatus.Enabled
                Return BackGradientColor
            Case enAuswahlStatus.Selected
                Return SelectedBackGradientColor
            Case enAuswahlStatus.Disabled
                Return DisabledBackGradientColor
        End Select
    End Function


    ''' <summary>
    ''' Linear gradient brush over r from the state's main to its second colour with AlphaBlending,
    ''' in BackGradientMode direction; OnPaint uses it to fill the path shape.
    ''' </summary>
    Function GetLinearPath(ByVal r As RectangleF) As LinearGradientBrush
        Dim c1 As Color = Color.FromArgb(AlphaBlending, getBackGradientMainColor)
        Dim c2 As Color = Color.FromArgb(AlphaBlending, getBackGradientColor)
        Dim myLGB As New LinearGradientBrush(r, c1, c2, BackGradientMode)
        Return myLGB
    End Function

    ''' <summary>
    ''' Builds the outline of the background shape, handed back through fGP, and a path gradient
    ''' brush on the same outline. The shape follows the BackPathGradient property, which is also
    ''' what OnPaint passes as PathType. Shapes start at shiftY and reach the bottom pixel row;
    ''' colours and the centre point are set afterwards from UseSpecialColors, SpecialColorType and
    ''' EllipseCenterPoint.
    ''' </summary>
    Function GetGradientPath(ByVal PathType As eBackPathGradient, ByVal r As RectangleF, ByRef fGP As Drawing2D.GraphicsPath) As PathGradientBrush
        Dim myPGB As PathGradientBrush
        Dim myPts() As PointF
        Dim shiftY As Single = FreeBackHeader
        Select Case BackPathGradient
            Case eBackPathGradient.Pyramid
                Dim pts(2) As PointF
                ' Triangle with its apex at the top centre and its base on the bottom row: 120x40
                ' with no header gives (60, 0), (0, 39) and (120, 39).
                pts(0) = New PointF(r.Width \ 2, shiftY)
                pts(1) = New PointF(0, r.Height + shiftY - 1)
                pts(2) = New PointF(r.Width, r.Height + shiftY - 1)
                myPts = pts
                myPGB = New PathGradientBrush(myPts)
                fGP = Points2GP(myPts)
            Case eBackPathGradient.RotatedPyramid
                Dim pts(2) As PointF
                ' Upside-down triangle: base along the top at shiftY, apex at the bottom centre.
                pts(0) = New PointF(0, shiftY)
                pts(1) = New PointF(r.Width, shiftY)
                pts(2) = New PointF(r.Width \ 2, r.Height + shiftY - 1)
                myPts = pts
                myPGB = New PathGradientBrush(myPts)
                fGP = Points2GP(myPts)
            Case eBackPathGradient.Ellipse
                Dim p As New Drawing2D.GraphicsPath
                ' Ellipse inscribed in r; fGP gets a clone, a path separate from the one the brush
                ' was built from.
                p.AddEllipse(r)
                myPGB = New PathGradientBrush(p)
                fGP = CType(p.Clone, Drawing2D.GraphicsPath)
            Case eBackPathGradient.Arc
                Dim myP As New Drawing2D.GraphicsPath
                Select Case ArcMode
                    Case eArcMode.Top
                        ' A sweep of -180 degrees from 0 runs over the top, giving the upper half
                        ' of the ellipse in r; the chord closes it.
                        myP.AddArc(r, 0, -180)
                    Case eArcMode.SmallTop
                        ' Rectangle of about half the control height starting at shiftY, so the
                        ' dome takes about a quarter of the height; Height 40 gives a rectangle 19
                        ' high.
                        Dim rho As Object = New RectangleF(0, shiftY, Me.Width, Me.Height \ 2 - 1)
                        myP.AddArc(rho, 0, -180)
                    Case eArcMode.Bottom
                        myP.AddArc(r, 0, 180)
                    Case eArcMode.SmallBottom
                        ' Lower half of the control; this rectangle starts at Height \ 2 whatever
                        ' shiftY is.
                        Dim rho As Object = New RectangleF(0, Me.Height \ 2, Me.Width, Me.Height \ 2 - 1)
                        myP.AddArc(rho, 0, 180)
                    Case eArcMode.SmallTopBottom
                        ' Dome in the upper half and bowl in the lower half; the second AddArc is
                        ' joined to the end of the first by a straight line, and CloseFigure after
                        ' the Select joins the end back to the start.
                        Dim rho As Object = New RectangleF(0, shiftY, Me.Width, Me.Height \ 2 - 1)
                        myP.AddArc(rho, 0, -180)
                        Dim rho2 As Object = New RectangleF(0, Me.Height \ 2, Me.Width, Me.Height \ 2 - 1)
                        myP.AddArc(rho2, 0, 180)
                End Select
                myPGB = New PathGradientBrush(myP)
                fGP = CType(myP.Clone, Drawing2D.GraphicsPath)
            Case eBackPathGradient.Hexagon
                Dim wide As Single
                ' Same width table as in DrawFrame: Standard 120, Small 100, Medium 50, Large 30,
                ' Maximum 10.
                Select Case PolygonWideMode
                    Case eWideMode.Standard
                        wide = 120
                    Case eWideMode.Small
                        wide = 100
                    Case eWideMode.Medium
                        wide = 50
                    Case eWideMode.Large
                        wide = 30
                    Case eWideMode.Maximum
                        wide = 10
                End Select
                Dim lNew As Single = Me.Width - wide

                Dim wx As Single = wide \ 2
                ' Vertical middle of the shape, halfway between shiftY and the bottom.
                Dim wy As Single = Me.Height \ 2 + shiftY * 0.5
                Dim pts(6) As PointF
                ' For 300x60, no header, Standard: top edge (60, 0) to (240, 0), right point (300,
                ' 30), bottom edge (240, 59) to (60, 59), left point (0, 29); the seventh point
                ' repeats the first.
                pts(0) = New PointF(wx, shiftY)
                pts(1) = New PointF(lNew + wx, shiftY)
                pts(2) = New PointF(Me.Width, wy)
                pts(3) = New PointF(lNew + wx, wy * 2 - shiftY - 1)
                pts(4) = New PointF(wx, wy * 2 - 1 - shiftY)
                pts(5) = New PointF(0, wy - 1)
                pts(6) = New PointF(wx, shiftY)
                myPts = pts
                myPGB = New PathGradientBrush(myPts)
                fGP = Points2GP(myPts)
            Case eBackPathGradient.Octagon
                Dim wide As Single
                Select Case PolygonWideMode
                    Case eWideMode.Standard
                        wide = 120
                    Case eWideMode.Small
                        wide = 100
                    Case eWideMode.Medium
                        wide = 50
                    Case eWideMode.Large
                        wide = 30
                    Case eWideMode.Maximum
                        wide = 10
                End Select

                Dim lNew As Single = Me.Width - wide

                Dim wx As Single = wide \ 2
                Dim wy As Single = Me.Height \ 2 + shiftY * 0.5
                ' Twelve points, with the corners at 1/2, 3/4 and 5/6 given twice; on 300x60 with
                ' no header and Standard the side corners lie at y 15 and y 45. Each point also
                ' takes one SurroundColors entry.
                Dim pts(11) As PointF
                pts(0) = New PointF(wx, shiftY)
                pts(1) = New PointF(lNew + wx, shiftY)
                pts(2) = New PointF(lNew + wx, shiftY)
                pts(3) = New PointF(Me.Width - 1, wy \ 2)
                pts(4) = New PointF(Me.Width - 1, wy \ 2)
                pts(5) = New PointF(Me.Width - 1, wy * 1.5)
                pts(6) = New PointF(Me.Width - 1, wy * 1.5)
                pts(7) = New PointF(lNew + wx, wy * 2 - 1 - shiftY)
                pts(8) = New PointF(wx, wy * 2 - 1 - shiftY)
                pts(9) = New PointF(0, wy * 1.5)
                pts(10) = New PointF(0, wy \ 2)
                pts(11) = New PointF(wx, shiftY)

                myPts = pts
                myPGB = New PathGradientBrush(myPts)
                fGP = Points2GP(myPts)
            Case eBackPathGradient.RoundedButton
                ' Capsule: half circles in squares of side rec.Height at both ends, joined top and
                ' bottom by the lines the path adds between arcs; 120x40 gives squares at x 0 and
                ' x 80, side 39.
                Dim rec As New Rectangle(0, shiftY, Me.Width - 1, Me.Height - 1 - shiftY)
                Dim rec01 As New Rectangle(rec.X, rec.Y, rec.Height, rec.Height)
                Dim rec02 As New Rectangle(rec.X + rec.Width - rec.Height, rec.Y, rec.Height, rec.Height)
                Dim myGP As New Drawing2D.GraphicsPath
                myGP.AddArc(rec01, 90, 180)
                myGP.AddArc(rec02, 270, 180)
                myPGB = New PathGradientBrush(myGP)
                fGP = CType(myGP.Clone, Drawing2D.GraphicsPath)
            Case eBackPathGradient.RectangleButton

                Dim rec As New Rectangle(0, shiftY, Me.Width - 1, Me.Height - 1 - shiftY)
                ' Rounded rectangle: quarter arcs in corner squares of side rec.Height \ 2, added
                ' bottom left, top left, top right, bottom right, with the straight edges added
                ' between them.
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim rec02 As New Rectangle(rec.X, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec04 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim myGP As New Drawing2D.GraphicsPath
                myGP.AddArc(rec01, 90, 90)
                myGP.AddArc(rec02, 180, 90)
                myGP.AddArc(rec03, 270, 90)
                myGP.AddArc(rec04, 360, 90)
                myPGB = New PathGradientBrush(myGP)
                fGP = CType(myGP.Clone, Drawing2D.GraphicsPath)
            Case eBackPathGradient.RoundCornerButton1
                ' Bottom-left and top-right corners rounded, top-left and bottom-right square: a
                ' line runs from the end of each arc to the next square corner.
                Dim rec As New Rectangle(0, shiftY, Me.Width - 1, Me.Height - 1 - shiftY)
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)

                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y, rec.Height \ 2, rec.Height \ 2)

                Dim myGP As New Drawing2D.GraphicsPath
                myGP.AddArc(rec01, 90, 90)

                myGP.AddLine(myGP.GetLastPoint, New PointF(0, shiftY))
                myGP.AddArc(rec03, 270, 90)

                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.Width, rec.Height + shiftY - 1))
                myPGB = New PathGradientBrush(myGP)
                fGP = CType(myGP.Clone, Drawing2D.GraphicsPath)
            Case eBackPathGradient.RoundCornerButton2
                ' Top-left and bottom-right corners rounded, the other two square.
                Dim rec As New Rectangle(0, shiftY, Me.Width - 1, Me.Height - 1 - shiftY)
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim rec02 As New Rectangle(rec.X, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec04 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim myGP As New Drawing2D.GraphicsPath
                myGP.AddArc(rec02, 180, 90)

                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.Width, shiftY))
                myGP.AddArc(rec04, 360, 90)

                myGP.AddLine(myGP.GetLastPoint, New PointF(0, rec.Height + shiftY - 1))
                myPGB = New PathGradientBrush(myGP)
                fGP = CType(myGP.Clone, Drawing2D.GraphicsPath)
            Case eBackPathGradient.RoundedTopButton
                ' Both top corners rounded; lines run down the right side, along the bottom and up
                ' the left side to y rec.Height \ 2.
                Dim rec As New Rectangle(0, shiftY, Me.Width - 1, Me.Height - 1 - shiftY)


                Dim rec02 As New Rectangle(rec.X, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y, rec.Height \ 2, rec.Height \ 2)

                Dim myGP As New Drawing2D.GraphicsPath
                myGP.AddArc(rec02, 180, 90)
                myGP.AddArc(rec03, 270, 90)
                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.Width, rec.Height + shiftY - 1))
                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.X, rec.Height + shiftY - 1))
                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.X, rec.Height \ 2))
                myPGB = New PathGradientBrush(myGP)
                fGP = CType(myGP.Clone, Drawing2D.GraphicsPath)
            Case eBackPathGradient.RoundedBottomButton
                ' Both bottom corners rounded, starting at the bottom right; lines run to the
                ' square top corners.
                Dim rec As New Rectangle(0, shiftY, Me.Width - 1, Me.Height - 1 - shiftY)
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)

                Dim rec04 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim myGP As New Drawing2D.GraphicsPath
                myGP.AddArc(rec04, 360, 90)
                myGP.AddArc(rec01, 90, 90)
                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.X, rec.Y))
                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.Width, rec.Y))
                myPGB = New PathGradientBrush(myGP)
                fGP = CType(myGP.Clone, Drawing2D.GraphicsPath)


            Case eBackPathGradient.RoundedLeftButton
                ' Left corners rounded, right corners square.
                Dim rec As New Rectangle(0, shiftY, Me.Width - 1, Me.Height - 1 - shiftY)
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim rec02 As New Rectangle(rec.X, rec.Y, rec.Height \ 2, rec.Height \ 2)


                Dim myGP As New Drawing2D.GraphicsPath
                myGP.AddArc(rec01, 90, 90)
                myGP.AddArc(rec02, 180, 90)
                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.Width, rec.Y))
                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.Width, rec.Height + shiftY - 1))
                myPGB = New PathGradientBrush(myGP)
                fGP = CType(myGP.Clone, Drawing2D.GraphicsPath)


            Case eBackPathGradient.RoundedRightButton
                ' Right corners rounded, left corners square.
                Dim rec As New Rectangle(0, shiftY, Me.Width - 1, Me.Height - 1 - shiftY)
                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec04 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)

                Dim myGP As New Drawing2D.GraphicsPath

                myGP.AddArc(rec03, 270, 90)
                myGP.AddArc(rec04, 360, 90)
                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.X, rec.Height + shiftY - 1))
                myGP.AddLine(myGP.GetLastPoint, New PointF(rec.X, rec.Y))
                myPGB = New PathGradientBrush(myGP)
                fGP = CType(myGP.Clone, Drawing2D.GraphicsPath)

        End Select
        ' Closes the open figure so a stroke along fGP ends where it began; the Points2GP polygons
        ' are closed already.
        fGP.CloseFigure()
        ' Centre colour first; the InterpolationColors branches below take the place of the centre
        ' and surround colours.
        myPGB.CenterColor = Color.FromArgb(AlphaBlending, getBackGradientMainColor)
        If UseSpecialColors Then
            If SpecialColorType = eSpecialColorType.Rainbow Then
                Select Case BackPathGradient
                    ' One colour per triangle vertex: apex red, then green, then the state's
                    ' second colour.
                    Case eBackPathGradient.Pyramid, eBackPathGradient.RotatedPyramid
                        myPGB.SurroundColors = New Color() {Color.FromArgb(AlphaBlending, Color.Red), Color.FromArgb(AlphaBlending, Color.Green), Color.FromArgb(AlphaBlending, getBackGradientColor)}

                    Case eBackPathGradient.Octagon
                        myPGB.SurroundColors = New Color() {Color.FromArgb(AlphaBlending, Color.Red), Color.FromArgb(AlphaBlending, Color.RosyBrown), Color.FromArgb(AlphaBlending, Color.Orange), Color.FromArgb(AlphaBlending, Color.Yellow), Color.FromArgb(AlphaBlending, Color.Green), Color.FromArgb(AlphaBlending, Color.Honeydew), Color.FromArgb(AlphaBlending, Color.Blue), Color.FromArgb(AlphaBlending, Color.Indigo), Color.FromArgb(AlphaBlending, getBackGradientColor)}

                    Case Else
                        ' Colours go to the boundary points in order, so how they spread along the
                        ' edge depends on how many points the path has.
                        myPGB.SurroundColors = New Color() {Color.FromArgb(AlphaBlending, Color.Red), Color.FromArgb(AlphaBlending, Color.Orange), Color.FromArgb(AlphaBlending, Color.Yellow), Color.FromArgb(AlphaBlending, Color.Green), Color.FromArgb(AlphaBlending, Color.Blue), Color.FromArgb(AlphaBlending, Color.Indigo), Color.FromArgb(AlphaBlending, getBackGradientColor)}
                End Select
            ElseIf SpecialColorType = eSpecialColorType.ReverseRainbow Then
                Select Case BackPathGradient
                    Case eBackPathGradient.Pyramid, eBackPathGradient.RotatedPyramid
                        myPGB.SurroundColors = New Color() {Color.FromArgb(AlphaBlending, getBackGradientMainColor), Color.FromArgb(AlphaBlending, Color.Green), Color.FromArgb(AlphaBlending, getBackGradientColor)}

                    Case eBackPathGradient.Octagon
                        myPGB.SurroundColors = New Color() {Color.FromArgb(AlphaBlending, getBackGradientMainColor), Color.FromArgb(AlphaBlending, Color.Indigo), Color.FromArgb(AlphaBlending, Color.Blue), Color.FromArgb(AlphaBlending, Color.Honeydew), Color.FromArgb(AlphaBlending, Color.Green), Color.FromArgb(AlphaBlending, Color.Yellow), Color.FromArgb(AlphaBlending, Color.Orange), Color.FromArgb(AlphaBlending, Color.RosyBrown), Color.FromArgb(AlphaBlending, getBackGradientColor)}

                    Case Else
                        myPGB.SurroundColors = New Color() {Color.FromArgb(AlphaBlending, getBackGradientMainColor), Color.FromArgb(AlphaBlending, Color.Indigo), Color.FromArgb(AlphaBlending, Color.Blue), Color.FromArgb(AlphaBlending, Color.Green), Color.FromArgb(AlphaBlending, Color.Yellow), Color.FromArgb(AlphaBlending, Color.Orange), Color.FromArgb(AlphaBlending, getBackGradientColor)}
                End Select

            ElseIf SpecialColorType = eSpecialColorType.RainbowBlending Then 'Farbabstufung
                ' For a path gradient brush, blend position 0 is the boundary and 1 the centre:
                ' the edge starts in the main colour, runs through the rainbow within the outer
                ' quarter and blends to the second colour at the centre.
                Dim colors() As Color
                colors = New Color() {Color.FromArgb(AlphaBlending, getBackGradientMainColor), Color.FromArgb(AlphaBlending, Color.Orange), Color.FromArgb(AlphaBlending, Color.Yellow), Color.FromArgb(AlphaBlending, Color.Green), Color.FromArgb(AlphaBlending, Color.Blue), Color.FromArgb(AlphaBlending, Color.Indigo), Color.FromArgb(AlphaBlending, getBackGradientColor)}
                Dim Positions() As Single = New Single() {0.0F, 0.05F, 0.1F, 0.15F, 0.2F, 0.25F, 1.0F}
                Dim RainbowBlend As New ColorBlend
                RainbowBlend.Colors = colors
                RainbowBlend.Positions = Positions
                myPGB.InterpolationColors = RainbowBlend
            ElseIf SpecialColorType = eSpecialColorType.ReverseRainbowBlending Then 'Farbabstufung
                Dim colors() As Color
                colors = New Color() {Color.FromArgb(AlphaBlending, getBackGradientMainColor), Color.FromArgb(AlphaBlending, Color.Blue), Color.FromArgb(AlphaBlending, Color.Green), Color.FromArgb(AlphaBlending, Color.Yellow), Color.FromArgb(AlphaBlending, Color.Orange), Color.FromArgb(AlphaBlending, Color.Red), Color.FromArgb(AlphaBlending, getBackGradientColor)}
                Dim Positions() As Single = New Single() {0.0F, 0.05F, 0.1F, 0.15F, 0.2F, 0.25F, 1.0F}
                Dim ReverseRainbowBlend As New ColorBlend
                ReverseRainbowBlend.Colors = colors
                ReverseRainbowBlend.Positions = Positions
                myPGB.InterpolationColors = ReverseRainbowBlend

            ElseIf SpecialColorType = eSpecialColorType.GrayScale Then
                ' Fixed greys, black at the edge to WhiteSmoke at the centre; the state colours
                ' are not used here.
                Dim colors() As Color
                colors = New Color() {Color.FromArgb(AlphaBlending, Color.Black), Color.FromArgb(AlphaBlending, Color.DimGray), Color.FromArgb(AlphaBlending, Color.Gray), Color.FromArgb(AlphaBlending, Color.DarkGray), Color.FromArgb(AlphaBlending, Color.Silver), Color.FromArgb(AlphaBlending, Color.LightGray), Color.FromArgb(AlphaBlending, Color.WhiteSmoke)}
                Dim Positions() As Single = New Single() {0.0F, 0.05F, 0.1F, 0.15F, 0.2F, 0.25F, 1.0F}
                Dim GrayScaleBlend As New ColorBlend
                GrayScaleBlend.Colors = colors
                GrayScaleBlend.Positions = Positions
                myPGB.InterpolationColors = GrayScaleBlend
            ElseIf SpecialColorType = eSpecialColorType.ReverseGreyScale Then
                Dim colors() As Color
                ' Same positions with the grey order reversed, WhiteSmoke at the edge.
                colors = New Color() {Color.FromArgb(AlphaBlending, Color.WhiteSmoke), Color.FromArgb(AlphaBlending, Color.LightGray), Color.FromArgb(AlphaBlending, Color.Silver), Color.FromArgb(AlphaBlending, Color.DarkGray), Color.FromArgb(AlphaBlending, Color.Gray), Color.FromArgb(AlphaBlending, Color.DimGray), Color.FromArgb(AlphaBlending, Color.Black)}
                Dim Positions() As Single = New Single() {0.0F, 0.05F, 0.1F, 0.15F, 0.2F, 0.25F, 1.0F}
                Dim ReverseGrayScaleBlend As New ColorBlend

                ReverseGrayScaleBlend.Colors = colors
                ReverseGrayScaleBlend.Positions = Positions
                myPGB.InterpolationColors = ReverseGrayScaleBlend

            Else
                ' Focus scale branch: colours without AlphaBlending, and the centre colour fills a
                ' copy of the path scaled by FocusScales around the centre before the blend to the
                ' edge starts; 0.95 leaves a thin blend band, 0.55 a wide one.
                myPGB.CenterColor = getBackGradientMainColor
                myPGB.SurroundColors = New Color() {getBackGradientColor}
                Select Case SpecialColorType
                    Case eSpecialColorType.FocusScaleMinimum
                        ''FocusScale Minimum
                        myPGB.FocusScales = New PointF(0.95, 0.95)
                    Case eSpecialColorType.FocusScaleSmall
                        ''FocusScale Small
                        myPGB.FocusScales = New PointF(0.9, 0.9)
                    Case eSpecialColorType.FocusScaleMedium
                        ''FocusScale Medium
                        myPGB.FocusScales = New PointF(0.8, 0.8)
                    Case eSpecialColorType.FocusScaleLarge
                        ''FocusScale Large
                        myPGB.FocusScales = New PointF(0.7, 0.7)
                    Case eSpecialColorType.FocusScaleMaximum
                        '' FocusScale Maximum
                        myPGB.FocusScales = New PointF(0.55, 0.55)
                End Select
            End If
        Else
            ' Without special colours one surround colour covers the whole edge.
            myPGB.SurroundColors = New Color() {Color.FromArgb(AlphaBlending, getBackGradientColor)}
        End If
        ' The centre point is given in control coordinates, with Center at (r.Width\2,
        ' r.Height\2 + shiftY). CenterLeft and CenterRight lie on the left and right edges of r.
        Select Case EllipseCenterPoint
            Case eCenterpoint.TopLeft
                ' Quarter points: on 120x40 with no header TopLeft is (30, 10) and BottomRight
                ' (90, 30).
                myPGB.CenterPoint = New PointF(r.Width \ 4, r.Height \ 4 + shiftY)
            Case eCenterpoint.TopCenter
                myPGB.CenterPoint = New PointF(r.Width \ 2, shiftY)
            Case eCenterpoint.TopRight
                myPGB.CenterPoint = New PointF(r.Width - r.Width \ 4, r.Height \ 4 + shiftY)
            Case eCenterpoint.CenterLeft
                myPGB.CenterPoint = New PointF(0, r.Height \ 2 + shiftY)
            Case eCenterpoint.Center
                myPGB.CenterPoint = New PointF(r.Width \ 2, r.Height \ 2 + shiftY)
            Case eCenterpoint.CenterRight
                myPGB.CenterPoint = New PointF(r.Width, r.Height \ 2 + shiftY)
            Case eCenterpoint.BottomLeft
                myPGB.CenterPoint = New PointF(r.Width \ 4, r.Height - r.Height \ 4 + shiftY)
            Case eCenterpoint.BottomCenter
                myPGB.CenterPoint = New PointF(r.Width \ 2, r.Height + shiftY)
            Case eCenterpoint.BottomRight
                myPGB.CenterPoint = New PointF(r.Width - r.Width \ 4, r.Height - r.Height \ 4 + shiftY)
        End Select
        Return myPGB
    End Function

    ''' <summary>
    ''' Wraps the points in one closed polygon figure; used for the Pyramid, Hexagon and Octagon
    ''' outlines.
    ''' </summary>
    Public Function Points2GP(ByVal pt As PointF()) As Drawing2D.GraphicsPath
        Dim myPts As New Drawing2D.GraphicsPath
        myPts.AddPolygon(pt)
        Return myPts
    End Function

    ''' <summary>
    ''' Edge offset for StretchTop and StretchBottom from the control width: above 500 base 350,
    ''' above 300 base 200, above 200 base 100, otherwise 0, then divided by the StretchFactor
    ''' divisor; width 600 with Medium gives 350 \ 3 = 116.
    ''' </summary>
    Function GetStretchFactorHorizontal() As Single
        Dim vFactor As Single
        If Me.Width > 500 Then
            vFactor = 350
        ElseIf Me.Width > 300 Then
            vFactor = 200
        ElseIf Me.Width > 200 Then
            vFactor = 100
        Else
            Return 0
        End If
        Select Case StretchFactor
            Case eStretchFactor.Standard
                Return vFactor \ 5
            Case eStretchFactor.Large
                Return vFactor \ 10
            Case eStretchFactor.Medium
                Return vFactor \ 3
            Case eStretchFactor.Small
                Return vFactor \ 2
        End Select
    End Function

    ''' <summary>
    ''' Same scheme on the height for StretchLeft and StretchRight, with divisors 6, 10, 5 and 3;
    ''' height 250 with Standard gives 100 \ 6 = 16.
    ''' </summary>
    Function GetStretchFactorVertical() As Single
        Dim vFactor As Single
        If Me.Height > 500 Then
            vFactor = 350
        ElseIf Me.Height > 300 Then
            vFactor = 200
        ElseIf Me.Height > 200 Then
            vFactor = 100
        Else
            Return 0
        End If
        Select Case StretchFactor
            Case eStretchFactor.Standard
                Return vFactor \ 6
            Case eStretchFactor.Large
                Return vFactor \ 10
            Case eStretchFactor.Medium
                Return vFactor \ 5
            Case eStretchFactor.Small
                Return vFactor \ 3
        End Select
    End Function

    ''' <summary>
    ''' Fills an effect text path: solid ShadowColor, a gradient, a hatch in the shadow colours, or
    ''' the shadow texture with solid ShadowColor when none is set; None fills nothing.
    ''' </summary>
    Sub FillEffectFont(ByVal grf As Graphics, ByVal p As Drawing2D.GraphicsPath)
        Select Case EffectFill
            Case eEffectFill.SolidShadowColor
                grf.FillPath(New SolidBrush(ShadowColor), p)
            Case eEffectFill.GradientShadowColor
                ' The gradient is bounded by the text path itself, so its full colour range shows
                ' across the text wherever the text sits.
                Dim BackBr As New LinearGradientBrush(p.GetBounds, Color.FromArgb(AlphaBlending, ShadowColor), Color.FromArgb(AlphaBlending, GradientShadowColor), GradientMode)
                grf.FillPath(BackBr, p)
            Case eEffectFill.ShadowHatchBrush
                Dim BackBr As New HatchBrush(ShadowHatchBrush, ShadowColor, GradientShadowColor)
                grf.FillPath(BackBr, p)
            Case eEffectFill.ShadowTextureBrush
                If BrushShadowImage Is Nothing Then
                    grf.FillPath(New SolidBrush(ShadowColor), p)
                Else
                    grf.FillPath(New TextureBrush(BrushShadowImage), p)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Draws Picture at PictureAlignment: makes a copy transparent, builds the colour attributes
    ''' for grey, gamma and alpha, and hands them to DrawImageZoomable, or paints a disabled image
    ''' with ControlPaint when the control is disabled.
    ''' </summary>
    Sub DrawIcon(ByVal grf As Graphics)

        If Not Picture Is Nothing Then
            ' New bitmap built from Picture, so MakeTransparent below changes this copy and not
            ' the stored picture; it is disposed at the end.
            Dim pb As New Bitmap(Picture)
            ' Half sizes for centring, e.g. a 200-wide control and a 32-wide picture give x = 100
            ' - 16 = 84.
            Dim wB As Single = Me.Width \ 2
            Dim hB As Single = Me.Height \ 2
            Dim w2 As Single = pb.Width \ 2
            Dim h2 As Single = pb.Height \ 2
            Try
                ' Errors from GetPixel or MakeTransparent are swallowed and the copy is drawn as
                ' it is.
                If AutoTransparency Then
                    Dim c As Color = pb.GetPixel(1, 1)
                    pb.MakeTransparent(c)
                Else
                    pb.MakeTransparent(TransparencyColor)
                End If
            Catch ex As Exception

            End Try
            Dim iAttr As New ImageAttributes
            ' Starts as the identity matrix; the grey branch replaces it, and the alpha scale
            ' below goes into whichever matrix is in use before SetColorMatrix is called again.
            Dim cm As New Drawing.Imaging.ColorMatrix
            If ShowPictureInGrayScale Then
                ' Each output colour channel becomes 0.3 R + 0.6 G + 0.1 B, while alpha passes
                ' through.
                Dim ptsArray()() As Single = {New Single() {0.3, 0.3, 0.3, 0, 0}, New Single() {0.6, 0.6, 0.6, 0, 0}, New Single() {0.1, 0.1, 0.1, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {0, 0, 0, 0, 1}}
                cm = New ColorMatrix(ptsArray)
                iAttr.SetColorMatrix(cm)
            End If
            Dim correctiongamma As Single
            ' Value for SetGamma, e.g. Lighter1 gives 1 - 0.8 = 0.2 and Darker2 gives 1 - -1 = 2.
            Select Case GammaCorrection
                Case eGammaCorrection.None
                    correctiongamma = 1
                Case eGammaCorrection.Lighter1
                    correctiongamma = (1 - 0.8)
                Case eGammaCorrection.Lighter2
                    correctiongamma = (1 - 0.7)
                Case eGammaCorrection.Lighter3
                    correctiongamma = (1 - 0.6)
                Case eGammaCorrection.Lighter4
                    correctiongamma = (1 - 0.5)
                Case eGammaCorrection.Lighter5
                    correctiongamma = (1 - 0.4)
                Case eGammaCorrection.Lighter6
                    correctiongamma = (1 - 0.3)
                Case eGammaCorrection.Lighter7
                    correctiongamma = (1 - 0.2)
                Case eGammaCorrection.Lighter8
                    correctiongamma = (1 - 0.1)
                Case eGammaCorrection.Darker1
                    correctiongamma = (1 - -0.5)
                Case eGammaCorrection.Darker2
                    correctiongamma = (1 - -1)
                Case eGammaCorrection.Darker3
                    correctiongamma = (1 - -1.5)
                Case eGammaCorrection.Darker4
                    correctiongamma = (1 - -2)
                Case eGammaCorrection.Darker5
                    correctiongamma = (1 - -2.5)
                Case eGammaCorrection.Darker6
                    correctiongamma = (1 - -3)
                Case eGammaCorrection.Darker7
                    correctiongamma = (1 - -3.5)
                Case eGammaCorrection.Darker8
                    correctiongamma = (1 - -4)
            End Select
            ' Called for every setting, None included, where 1 leaves the colours unchanged.
            iAttr.SetGamma(correctiongamma)

            ' Matrix33 scales alpha, so Medium draws the picture at 60 percent of its opacity.
            Select Case PictureTransparency
                Case ePictureTransparency.None
                    cm.Matrix33 = 1
                Case ePictureTransparency.Minimum
                    cm.Matrix33 = 0.8
                Case ePictureTransparency.Medium
                    cm.Matrix33 = 0.6
                Case ePictureTransparency.Maximum
                    cm.Matrix33 = 0.4
            End Select
            ' Sets the matrix again so the alpha scale takes effect; this call decides the colour
            ' adjustment used for the picture.
            iAttr.SetColorMatrix(cm)

            Select Case PictureAlignment
                Case eTextAlignment.TopLeft
                    ' Disabled controls get ControlPaint.DrawImageDisabled at the matching
                    ' position, without zoom, shadow or colour attributes.
                    If Me.Enabled Then
                        DrawImageZoomable(grf, pb, 0 + FreeBorder, 0 + FreeBorder, iAttr, cm)
                    Else
                        ControlPaint.DrawImageDisabled(grf, pb, 0 + FreeBorder, 0 + FreeBorder, Me.BackColor)
                    End If
                Case eTextAlignment.TopCenter
                    If Me.Enabled Then
                        DrawImageZoomable(grf, pb, wB - w2, 0 + FreeBorder, iAttr, cm)
                    Else
                        Dim Disargs1 = Me.Width \ 2 - pb.Width \ 2
                        Dim Disargs2 = 0 + FreeBorder

                        ControlPaint.DrawImageDisabled(grf, pb, Disargs1, Disargs2, Me.BackColor)
                    End If
                Case eTextAlignment.TopRight
                    If Me.Enabled Then
                        ' 2 * w2 equals the picture width for even widths and one less for odd
                        ' ones, e.g. 33 gives 32.
                        DrawImageZoomable(grf, pb, Me.Width - 2 * w2 - FreeBorder, 0 + FreeBorder, iAttr, cm)
                    Else
                        Dim Disargs1 = Me.Width - FreeBorder - pb.Width
                        Dim Disargs2 = 0 + FreeBorder
                        ControlPaint.DrawImageDisabled(grf, pb, Disargs1, Disargs2, Me.BackColor)
                    End If
                Case eTextAlignment.MiddleLeft
                    If Me.Enabled Then
                        DrawImageZoomable(grf, pb, 0 + FreeBorder, hB - h2, iAttr, cm)
                    Else
                        Dim Disargs1 = 0 + FreeBorder
                        Dim Disargs2 = Me.Height \ 2 - pb.Height \ 2
                        ControlPaint.DrawImageDisabled(grf, pb, Disargs1, Disargs2, Me.BackColor)
                    End If
                Case eTextAlignment.MiddleCenter
                    If Me.Enabled Then
                        DrawImageZoomable(grf, pb, wB - w2, hB - h2, iAttr, cm)
                    Else
                        Dim Disargs1 = Me.Width \ 2 - pb.Width \ 2
                        Dim Disargs2 = Me.Height \ 2 - pb.Height \ 2
                        ControlPaint.DrawImageDisabled(grf, pb, Disargs1, Disargs2, Me.BackColor)
                    End If
                Case eTextAlignment.MiddleRight
                    If Me.Enabled Then
                        DrawImageZoomable(grf, pb, Me.Width - 2 * w2 - FreeBorder, hB - h2, iAttr, cm)
                    Else
                        Dim Disargs1 = Me.Width - FreeBorder - pb.Width
                        Dim Disargs2 = Me.Height \ 2 - pb.Height \ 2
                        ControlPaint.DrawImageDisabled(grf, pb, Disargs1, Disargs2, Me.BackColor)
                    End If
                Case eTextAlignment.BottomLeft
                    If Me.Enabled Then
                        DrawImageZoomable(grf, pb, 0 + FreeBorder, Me.Height - 2 * h2 - FreeBorder, iAttr, cm)
                    Else
                        Dim Disargs1 = 0 + FreeBorder
                        Dim Disargs2 = Me.Height - FreeBorder - pb.Height
                        ControlPaint.DrawImageDisabled(grf, pb, Disargs1, Disargs2, Me.BackColor)
                    End If
                Case eTextAlignment.BottomCenter
                    If Me.Enabled Then
                        DrawImageZoomable(grf, pb, wB - w2, Me.Height - 2 * h2 - FreeBorder, iAttr, cm)
                    Else
                        Dim Disargs1 = Me.Width \ 2 - pb.Width \ 2
                        Dim Disargs2 = Me.Height - FreeBorder - pb.Height
                        ControlPaint.DrawImageDisabled(grf, pb, Disargs1, Disargs2, Me.BackColor)
                    End If
                Case eTextAlignment.BottomRight
                    If Me.Enabled Then
                        DrawImageZoomable(grf, pb, Me.Width - 2 * w2 - FreeBorder, Me.Height - 2 * h2 - FreeBorder, iAttr, cm)
                    Else
                        Dim DisArgs1 = Me.Width - FreeBorder - pb.Width
                        Dim DisArgs2 = Me.Height - FreeBorder - pb.Height
                        ControlPaint.DrawImageDisabled(grf, pb, DisArgs1, DisArgs2, Me.BackColor)
                    End If
            End Select
            ' Releases the attribute object and the bitmap copy.
            iAttr.Dispose()
            pb.Dispose()
            pb = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Draws the shadow copy and then the picture; while hovered in HotMode the picture rectangle
    ''' grows by the HotModePictureStyle value around the original position, and DrawImage scales
    ''' the picture into it.
    ''' </summary>
    Sub DrawImageZoomable(ByVal grf As Graphics, ByVal p As Bitmap, ByVal x As Integer, ByVal y As Integer, ByVal ia As ImageAttributes, ByVal cm As ColorMatrix)        ''Bild plazieren
        Dim rect As New Rectangle(x, y, p.Width, p.Height)
        If mDrawFrame And HotMode Then

            Select Case HotModePictureStyle
                Case eHotModePictureStyle.Picture
                ' Picture leaves the rectangle unchanged.
                Case eHotModePictureStyle.ZoomIn2
                    rect.X -= 1 : rect.Y -= 1
                    rect.Width += 2 : rect.Height += 2
                Case eHotModePictureStyle.ZoomIn4
                    rect.X -= 2 : rect.Y -= 2
                    rect.Width += 4 : rect.Height += 4
                Case eHotModePictureStyle.ZoomIn6
                    rect.X -= 3 : rect.Y -= 3
                    rect.Width += 6 : rect.Height += 6
                Case eHotModePictureStyle.ZoomIn8
                    rect.X -= 4 : rect.Y -= 4
                    rect.Width += 8 : rect.Height += 8
                Case eHotModePictureStyle.ZoomIn10
                    rect.X -= 5 : rect.Y -= 5
                    rect.Width += 10 : rect.Height += 10
            End Select
            ' The shadow uses the unzoomed x and y, so the zoomed picture covers more of it.
            DrawPictureShadow(grf, p, x, y, ia, cm)
            grf.DrawImage(p, rect, 0, 0, p.Width, p.Height, GraphicsUnit.Pixel, ia)
        Else
            DrawPictureShadow(grf, p, x, y, ia, cm)
            grf.DrawImage(p, rect, 0, 0, p.Width, p.Height, GraphicsUnit.Pixel, ia)
        End If
    End Sub

    ''' <summary>
    ''' Draws a grey copy offset by 1 or 2 pixels beneath the picture. It overwrites the ColorMatrix
    ''' passed in, which DrawIcon shares, but the picture's own attributes were set from that matrix
    ''' before this call.
    ''' </summary>
    Sub DrawPictureShadow(ByVal grf As Graphics, ByVal p As Bitmap, ByVal x As Integer, ByVal y As Integer, ByVal ia As ImageAttributes, ByVal cm As ColorMatrix)
        Dim iaB As New ImageAttributes
        If Not PictureShadowStyle = ePictureShadowStyle.None Then

            ' Grey matrix: every output colour channel becomes 0.2 R + 0.6 G + 0.1 B, with alpha
            ' kept at full scale.
            cm.Matrix00 = 0.2
            cm.Matrix01 = 0.2
            cm.Matrix02 = 0.2
            cm.Matrix03 = 0
            cm.Matrix04 = 0
            cm.Matrix10 = 0.6
            cm.Matrix11 = 0.6
            cm.Matrix12 = 0.6
            cm.Matrix13 = 0
            cm.Matrix14 = 0
            cm.Matrix20 = 0.1
            cm.Matrix21 = 0.1
            cm.Matrix22 = 0.1
            cm.Matrix23 = 0
            cm.Matrix24 = 0
            cm.Matrix30 = 0
            cm.Matrix31 = 0
            cm.Matrix32 = 0
            cm.Matrix33 = 1
            cm.Matrix34 = 0
            cm.Matrix40 = 0
            cm.Matrix41 = 0
            cm.Matrix42 = 0
            cm.Matrix43 = 0
            cm.Matrix44 = 1
            iaB.SetColorMatrix(cm)
            ' Starts at the picture position and moves by the chosen offset, e.g. BottomRight2
            ' gives (x + 2, y + 2).
            Dim r As New Rectangle(x, y, p.Width, p.Height)
            Select Case PictureShadowStyle
                Case ePictureShadowStyle.BottomRight1
                    r.X += 1 : r.Y += 1
                Case ePictureShadowStyle.BottomLeft1
                    r.X -= 1 : r.Y += 1
                Case ePictureShadowStyle.UpperLeft1
                    r.X -= 1 : r.Y -= 1
                Case ePictureShadowStyle.UpperRight1
                    r.X += 1 : r.Y -= 1
                Case ePictureShadowStyle.BottomRight2
                    r.X += 2 : r.Y += 2
                Case ePictureShadowStyle.BottomLeft2
                    r.X -= 2 : r.Y += 2
                Case ePictureShadowStyle.UpperLeft2
                    r.X -= 2 : r.Y -= 2
                Case ePictureShadowStyle.UpperRight2
                    r.X += 2 : r.Y -= 2
            End Select

            grf.DrawImage(p, r, 0, 0, p.Width, p.Height, GraphicsUnit.Pixel, iaB)

        End If
        ' Disposed on every path, including when no shadow was drawn.
        iaB.Dispose()
    End Sub

    ''' <summary>
    ''' Stamps NailPicture at its natural size at the positions chosen by NailAlignment, with the
    ''' same transparency rule as DrawIcon; it runs after ResetTransform, so nails are never rotated
    ''' or mirrored.
    ''' </summary>
    Sub DrawNails(ByVal grf As Graphics)
        If Not NailPicture Is Nothing Then
            ' Works on a copy so MakeTransparent leaves NailPicture unchanged.
            Dim nailPic As New Bitmap(NailPicture)
            Dim wB As Single = Me.Width \ 2
            Dim hB As Single = Me.Height \ 2
            Dim wN As Single = nailPic.Width \ 2
            Dim hN As Single = nailPic.Height \ 2
            Try
                If AutoTransparency Then
                    Dim c As Color = nailPic.GetPixel(1, 1)
                    nailPic.MakeTransparent(c)
                Else
                    nailPic.MakeTransparent(TransparencyColor)
                End If
            Catch
            End Try
            ' Nails sit FreeBorder pixels in from the edges they touch; centred positions use half
            ' sizes as in DrawIcon.
            Select Case NailAlignment
                Case eNailAlignment.UpperLeftCorner
                    grf.DrawImage(nailPic, 0 + FreeBorder, 0 + FreeBorder)
                Case eNailAlignment.UpperRightCorner
                    ' Right and bottom positions use 2 * wN and 2 * hN, the nail size rounded down
                    ' to an even number.
                    grf.DrawImage(nailPic, Me.Width - 2 * wN - FreeBorder, 0 + FreeBorder)
                Case eNailAlignment.BottomLeftCorner
                    grf.DrawImage(nailPic, 0 + FreeBorder, Me.Height - 2 * hN - FreeBorder)
                Case eNailAlignment.BottomRightCorner
                    grf.DrawImage(nailPic, Me.Width - 2 * wN - FreeBorder, Me.Height - 2 * hN - FreeBorder)
                Case eNailAlignment.LeftAndRight
                    grf.DrawImage(nailPic, 0 + FreeBorder, hB - hN)
                    grf.DrawImage(nailPic, Me.Width - 2 * wN - FreeBorder, hB - hN)
                Case eNailAlignment.TopAndBottom
                    grf.DrawImage(nailPic, wB - wN, 0 + FreeBorder)
                    grf.DrawImage(nailPic, wB - wN, Me.Height - 2 * hN - FreeBorder)
                Case eNailAlignment.EveryCorner
                    grf.DrawImage(nailPic, 0 + FreeBorder, 0 + FreeBorder)
                    grf.DrawImage(nailPic, Me.Width - 2 * wN - FreeBorder, 0 + FreeBorder)
                    grf.DrawImage(nailPic, 0 + FreeBorder, Me.Height - 2 * hN - FreeBorder)
                    grf.DrawImage(nailPic, Me.Width - 2 * wN - FreeBorder, Me.Height - 2 * hN - FreeBorder)
                ' Four images, one at the middle of each side.
                Case eNailAlignment.EverySide
                    grf.DrawImage(nailPic, 0 + FreeBorder, hB - hN)
                    grf.DrawImage(nailPic, Me.Width - 2 * wN - FreeBorder, hB - hN)
                    grf.DrawImage(nailPic, wB - wN, 0 + FreeBorder)
                    grf.DrawImage(nailPic, wB - wN, Me.Height - 2 * hN - FreeBorder)
            End Select
            ' The copy is disposed after all stamps are drawn.
            nailPic.Dispose()
            nailPic = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Draws the frame chosen by FrameStyle over everything else. Rectangle, ellipse and 3D styles
    ''' use r, inset by FreeBorderFrame and starting below FreeBackHeader; Hexagon and Octagon use
    ''' the full control; the button styles use rec, inset by FreeBorderFrame but not shifted by the
    ''' header.
    ''' </summary>
    Sub DrawFrame(ByVal e As System.Drawing.Graphics)
        If Not HasToDrawFrame Then Exit Sub
        Dim FBorder As Integer = FreeBorderFrame
        ' Width and height lose 1 more so the right and bottom lines fall on the last pixel
        ' inside; 100x40 with no insets gives (0, 0, 99, 39).
        Dim r As New Rectangle(0 + FBorder, 0 + FBorder + FreeBackHeader, Me.Width - 2 * FBorder - 1, Me.Height - 2 * FBorder - FreeBackHeader - 1)
        Select Case FrameStyle
            Case eFrameStyle.None
                Exit Sub
            Case eFrameStyle.SimpleRectangle
                Dim rp As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor))
                e.DrawRectangle(rp, r)
            Case eFrameStyle.Rectangle
                Dim rp As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor))
                ' Nested 1-pixel rectangles, each 1 pixel further in; Pixel3 gives insets 0, 1 and
                ' 2.
                For i = 0 To OuterFrameWidth - 1
                    e.DrawRectangle(rp, r.X + i, r.Y + i, r.Width - 2 * i, r.Height - 2 * i)
                Next
            Case eFrameStyle.DoubleRectangle
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor))
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor))
                For i = 0 To OuterFrameWidth - 1
                    e.DrawRectangle(rp1, r.X + i, r.Y + i, r.Width - 2 * i, r.Height - 2 * i)
                Next
                ' The inner outline begins past the outer lines and the gap: OuterFrameWidth 2 and
                ' FrameDistance 1 put its first line at inset 3.
                Dim xDist As Integer = FrameDistance + OuterFrameWidth
                Dim xDDist As Integer = xDist * 2
                For i = 0 To InnerFrameWidth - 1
                    e.DrawRectangle(rp2, r.X + i + xDist, r.Y + i + xDist, r.Width - 2 * i - xDDist, r.Height - 2 * i - xDDist)
                Next
            Case eFrameStyle.SimpleRectangleGradient
                ' A gradient pen over r from FrameColor to FrameShadowColor.
                Dim b As New LinearGradientBrush(r, Color.FromArgb(FrameAlphaBlending, FrameColor), Color.FromArgb(FrameAlphaBlending, FrameShadowColor), FrameGradientMode)
                Dim rp As New Pen(b)
                e.DrawRectangle(rp, r)
            Case eFrameStyle.RectangleGradient

                Dim b As New LinearGradientBrush(r, Color.FromArgb(FrameAlphaBlending, FrameColor), Color.FromArgb(FrameAlphaBlending, FrameShadowColor), FrameGradientMode)
                Dim rp As New Pen(b)
                For i = 0 To OuterFrameWidth - 1
                    e.DrawRectangle(rp, r.X + i, r.Y + i, r.Width - 2 * i, r.Height - 2 * i)
                Next
            Case eFrameStyle.DoubleRectangleGradient
                Dim b As New LinearGradientBrush(r, Color.FromArgb(FrameAlphaBlending, FrameColor), Color.FromArgb(FrameAlphaBlending, FrameShadowColor), FrameGradientMode)
                ' The inner outline uses the reversed gradient.
                Dim bs As New LinearGradientBrush(r, FrameShadowColor, FrameColor, FrameGradientMode)
                Dim rp1 As New Pen(b)
                Dim rp2 As New Pen(bs)
                For i = 0 To OuterFrameWidth - 1
                    e.DrawRectangle(rp1, r.X + i, r.Y + i, r.Width - 2 * i, r.Height - 2 * i)
                Next
                Dim xDist As Integer = FrameDistance + OuterFrameWidth
                Dim xDDist As Integer = xDist * 2
                For i = 0 To InnerFrameWidth - 1
                    e.DrawRectangle(rp2, r.X + i + xDist, r.Y + i + xDist, r.Width - 2 * i - xDDist, r.Height - 2 * i - xDDist)
                Next
            Case eFrameStyle.SimpleEllipse
                Dim rp As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor))
                e.DrawEllipse(rp, r)
            Case eFrameStyle.Ellipse
                Dim rp As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor))
                For i = 0 To OuterFrameWidth - 1
                    e.DrawEllipse(rp, r.X + i, r.Y + i, r.Width - 2 * i, r.Height - 2 * i)
                Next
            Case eFrameStyle.DoubleEllipse
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor))
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor))
                For i = 0 To OuterFrameWidth - 1
                    e.DrawEllipse(rp1, r.X + i, r.Y + i, r.Width - 2 * i, r.Height - 2 * i)
                Next
                Dim xDist As Integer = FrameDistance + OuterFrameWidth
                Dim xDDist As Integer = xDist * 2
                For i = 0 To InnerFrameWidth - 1
                    e.DrawEllipse(rp2, r.X + i + xDist, r.Y + i + xDist, r.Width - 2 * i - xDDist, r.Height - 2 * i - xDDist)
                Next
            Case eFrameStyle.SimpleEllipseGradient
                Dim b As New LinearGradientBrush(r, Color.FromArgb(FrameAlphaBlending, FrameColor), Color.FromArgb(FrameAlphaBlending, FrameShadowColor), FrameGradientMode)
                Dim rp As New Pen(b)
                e.DrawEllipse(rp, r)
            Case eFrameStyle.EllipseGradient
                Dim b As New LinearGradientBrush(r, Color.FromArgb(FrameAlphaBlending, FrameColor), Color.FromArgb(FrameAlphaBlending, FrameShadowColor), FrameGradientMode)
                Dim rp As New Pen(b)
                For i = 0 To OuterFrameWidth - 1
                    e.DrawEllipse(rp, r.X + i, r.Y + i, r.Width - 2 * i, r.Height - 2 * i)
                Next
            Case eFrameStyle.DoubleEllipseGradient
                Dim b As New LinearGradientBrush(r, Color.FromArgb(FrameAlphaBlending, FrameColor), Color.FromArgb(FrameAlphaBlending, FrameShadowColor), FrameGradientMode)
                Dim bs As New LinearGradientBrush(r, Color.FromArgb(FrameAlphaBlending, FrameShadowColor), Color.FromArgb(FrameAlphaBlending, FrameColor), FrameGradientMode)
                Dim rp1 As New Pen(b)
                Dim rp2 As New Pen(bs)
                For i = 0 To OuterFrameWidth - 1
                    e.DrawEllipse(rp1, r.X + i, r.Y + i, r.Width - 2 * i, r.Height - 2 * i)
                Next
                Dim xDist As Integer = FrameDistance + OuterFrameWidth
                Dim xDDist As Integer = xDist * 2
                For i = 0 To InnerFrameWidth - 1
                    e.DrawEllipse(rp2, r.X + i + xDist, r.Y + i + xDist, r.Width - 2 * i - xDDist, r.Height - 2 * i - xDDist)
                Next
            Case eFrameStyle.Simple3D
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor))
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor))
                For i = 0 To OuterFrameWidth - 1
                    ' Top and left edges use FrameShadowColor, bottom and right FrameColor, giving
                    ' a raised look with the default white shadow colour. r.Right and r.Bottom
                    ' serve as the right and bottom coordinates.
                    e.DrawLine(rp2, r.X + i, r.Y + i, r.Right - i, r.Y + i)
                    e.DrawLine(rp2, r.X + i, r.Y + i, r.X + i, r.Bottom - i)

                    e.DrawLine(rp1, r.X + i, r.Bottom - i, r.Right - i, r.Bottom - i)
                    e.DrawLine(rp1, r.Right - i, r.Y + i, r.Right - i, r.Bottom - i)
                Next

            Case eFrameStyle.Double3D
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor))
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor))
                For i = 0 To OuterFrameWidth - 1
                    ' Outer bevel as in Simple3D.
                    e.DrawLine(rp2, r.X + i, r.Y + i, r.Right - i, r.Y + i)
                    e.DrawLine(rp2, r.X + i, r.Y + i, r.X + i, r.Bottom - i)

                    e.DrawLine(rp1, r.X + i, r.Bottom - i, r.Right - i, r.Bottom - i)
                    e.DrawLine(rp1, r.Right - i, r.Y + i, r.Right - i, r.Bottom - i)

                Next
                Dim xDist As Integer = FrameDistance + OuterFrameWidth
                Dim xDDist As Integer = xDist * 2
                For i = 0 To InnerFrameWidth - 1
                    ' The inner bevel swaps the colours, FrameColor top and left, FrameShadowColor
                    ' bottom and right, giving a groove or ridge between the two outlines.
                    e.DrawLine(rp1, r.X + i + xDist, r.Y + i + xDist, r.Right - i - xDist, r.Y + i + xDist)
                    e.DrawLine(rp1, r.X + i + xDist, r.Y + i + xDist, r.X + i + xDist, r.Bottom - i - xDist)
                    e.DrawLine(rp2, r.X + i + xDist, r.Bottom - i - xDist, r.Right - i - xDist, r.Bottom - i - xDist)
                    e.DrawLine(rp2, r.Right - i - xDist, r.Y + i + xDist, r.Right - i - xDist, r.Bottom - i - xDist)
                Next
            Case eFrameStyle.Hexagon
                ' Pens as wide as OuterFrameWidth; the outline is built on the full control size,
                ' ignoring FreeBorderFrame and FreeBackHeader, with the same width table as the
                ' Hexagon background.
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                Dim wide As Single
                Select Case PolygonWideMode
                    Case eWideMode.Standard
                        wide = 120
                    Case eWideMode.Small
                        wide = 100
                    Case eWideMode.Medium
                        wide = 50
                    Case eWideMode.Large
                        wide = 30
                    Case eWideMode.Maximum
                        wide = 10
                End Select
                Dim lNew As Single = Me.Width - wide

                Dim wx As Single = wide \ 2
                Dim wy As Single = Me.Height \ 2
                Dim p1 As New PointF(wx, 0)
                Dim p2 As New PointF(lNew + wx, 0)
                Dim p3 As New PointF(Me.Width, wy)

                Dim p4 As New PointF(lNew + wx, wy * 2)
                Dim p5 As New PointF(wx, wy * 2)
                Dim p6 As New PointF(0, wy)
                ' Edges alternate between FrameColor and FrameShadowColor.
                e.DrawLine(rp1, p1, p2)
                e.DrawLine(rp2, p2, p3)
                e.DrawLine(rp1, p3, p4)
                e.DrawLine(rp2, p4, p5)
                e.DrawLine(rp1, p5, p6)
                e.DrawLine(rp2, p6, p1)
            Case eFrameStyle.Octagon
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                Dim wide As Single
                Select Case PolygonWideMode
                    Case eWideMode.Standard
                        wide = 120
                    Case eWideMode.Small
                        wide = 100
                    Case eWideMode.Medium
                        wide = 50
                    Case eWideMode.Large
                        wide = 30
                    Case eWideMode.Maximum
                        wide = 10
                End Select

                Dim lNew As Single = Me.Width - wide

                Dim wx As Single = wide \ 2
                Dim wy As Single = Me.Height \ 2
                Dim p1 As New PointF(wx, 0)
                Dim p2 As New PointF(lNew + wx, 0)
                ' Side corners at a quarter and three quarters of the height, e.g. 15 and 45 on a
                ' 60-high control.
                Dim p3 As New PointF(Me.Width, wy \ 2)
                Dim p4 As New PointF(Me.Width, wy * 1.5)
                Dim p5 As New PointF(lNew + wx, wy * 2)
                Dim p6 As New PointF(wx, wy * 2)
                Dim p7 As New PointF(0, wy * 1.5)
                Dim p8 As New PointF(0, wy \ 2)

                e.DrawLine(rp1, p1, p2)
                e.DrawLine(rp2, p2, p3)
                e.DrawLine(rp1, p3, p4)
                e.DrawLine(rp2, p4, p5)
                e.DrawLine(rp1, p5, p6)
                e.DrawLine(rp2, p6, p7)
                e.DrawLine(rp1, p7, p8)
                e.DrawLine(rp2, p8, p1)
            Case eFrameStyle.RoundedButton
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                ' Capsule outline: arcs in FrameColor at both ends, straight top and bottom in
                ' FrameShadowColor between the arcs.
                Dim rec As Rectangle = New Rectangle(0 + FBorder, 0 + FBorder, Me.Width - 2 * FBorder - 1, Me.Height - 2 * FBorder - 1)
                Dim rec01 As New Rectangle(rec.X, rec.Y, rec.Height, rec.Height)
                Dim rec02 As New Rectangle(rec.X + rec.Width - rec.Height, rec.Y, rec.Height, rec.Height)
                e.DrawArc(rp1, rec01, 90, 180)
                e.DrawArc(rp1, rec02, 270, 180)
                e.DrawLine(rp2, rec.X + rec.Height \ 2, rec.Y, rec.X + rec.Width - rec.Height \ 2, rec.Y)
                e.DrawLine(rp2, rec.X + rec.Height \ 2, rec.Y + rec.Height, rec.X + rec.Width - rec.Height \ 2, rec.Y + rec.Height)
            Case eFrameStyle.RectangleButton
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                Dim rec As Rectangle = New Rectangle(0 + FBorder, 0 + FBorder, Me.Width - 2 * FBorder - 1, Me.Height - 2 * FBorder - 1)
                ' These corner squares use / with the result rounded into Integer, so rec.Height
                ' 39 gives 19.5 rounded to 20, where the background's \ gives 19.
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height / 2, rec.Height / 2, rec.Height / 2)
                Dim rec02 As New Rectangle(rec.X, rec.Y, rec.Height / 2, rec.Height / 2)
                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height / 2, rec.Y, rec.Height / 2, rec.Height / 2)
                Dim rec04 As New Rectangle(rec.X + rec.Width - rec.Height / 2, rec.Y + rec.Height / 2, rec.Height / 2, rec.Height / 2)
                ' myGP is only a helper: each arc is added to it so GetLastPoint gives that arc's
                ' end point, from which the straight edge is drawn separately.
                Dim myGP As New Drawing2D.GraphicsPath
                Dim dist = rec.Height \ 4
                e.DrawArc(rp1, rec01, 90, 90)

                myGP.AddArc(rec01, 90, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(0 + FBorder, dist + FBorder))

                e.DrawArc(rp1, rec02, 180, 90)
                myGP.AddArc(rec02, 180, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(rec.Width - dist + FBorder, 0 + FBorder))

                e.DrawArc(rp1, rec03, 270, 90)
                myGP.AddArc(rec03, 270, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(rec.Width + FBorder, rec.Height - dist + FBorder))

                e.DrawArc(rp1, rec04, 360, 90)
                myGP.AddArc(rec04, 360, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(dist + FBorder, rec.Height + FBorder))
            Case eFrameStyle.RoundCornerButton1
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                ' Rounded corners bottom left and top right, arcs in FrameColor, with the square
                ' corners drawn as two straight lines each in FrameShadowColor.
                Dim rec As Rectangle = New Rectangle(0 + FBorder, 0 + FBorder, Me.Width - 2 * FBorder - 1, Me.Height - 2 * FBorder - 1)
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)

                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y, rec.Height \ 2, rec.Height \ 2)

                Dim myGP As New Drawing2D.GraphicsPath
                Dim dist = rec.Height \ 4
                e.DrawArc(rp1, rec01, 90, 90)

                myGP.AddArc(rec01, 90, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(0 + FBorder, 0))
                e.DrawLine(rp2, New PointF(0, 0 + FBorder), New PointF(rec.Width - dist + FBorder, 0 + FBorder))

                e.DrawArc(rp1, rec03, 270, 90)
                myGP.AddArc(rec03, 270, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(rec.Width + FBorder, rec.Height + 2 * FBorder))
                e.DrawLine(rp2, New PointF(rec.Width + FBorder, rec.Height + FBorder), New PointF(dist + FBorder, rec.Height + FBorder))
            Case eFrameStyle.RoundCornerButton2

                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                ' Rounded corners top left and bottom right, arcs in FrameColor and straight edges
                ' in FrameShadowColor.
                Dim rec As Rectangle = New Rectangle(0 + FBorder, 0 + FBorder, Me.Width - 2 * FBorder - 1, Me.Height - 2 * FBorder - 1)
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim rec02 As New Rectangle(rec.X, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec04 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim myGP As New Drawing2D.GraphicsPath
                Dim dist = rec.Height \ 4

                e.DrawArc(rp1, rec02, 180, 90)
                myGP.AddArc(rec02, 180, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(rec.Width + 2 * FBorder, 0 + FBorder))

                e.DrawLine(rp2, New PointF(rec.Width + FBorder, 0 + FBorder), New PointF(rec.Width + FBorder, rec.Height - dist + FBorder))

                e.DrawArc(rp1, rec04, 360, 90)
                myGP.AddArc(rec04, 360, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(0, rec.Height + FBorder))

                e.DrawLine(rp2, New PointF(FBorder, rec.Height + FBorder), New PointF(0 + FBorder, dist + FBorder))

            Case eFrameStyle.RoundedTopButton
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                ' Both top corners rounded with the top edge in FrameColor; sides and bottom in
                ' FrameShadowColor.
                Dim rec As Rectangle = New Rectangle(0 + FBorder, 0 + FBorder, Me.Width - 2 * FBorder - 1, Me.Height - 2 * FBorder - 1)
                Dim dist = rec.Height \ 4
                Dim rec02 As New Rectangle(rec.X, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y, rec.Height \ 2, rec.Height \ 2)

                Dim myGP As New Drawing2D.GraphicsPath
                e.DrawArc(rp1, rec02, 180, 90)
                myGP.AddArc(rec02, 180, 90)
                e.DrawLine(rp1, myGP.GetLastPoint, New PointF(rec.X + rec.Width - dist, rec.Y))
                e.DrawArc(rp1, rec03, 270, 90)
                myGP.AddArc(rec03, 270, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(rec.X + rec.Width, rec.Y + rec.Height + FBorder \ 2))
                e.DrawLine(rp2, New PointF(rec.X + rec.Width, rec.Y + rec.Height), New PointF(rec.X, rec.Y + rec.Height))
                e.DrawLine(rp2, New PointF(rec.X, rec.Y + rec.Height + FBorder \ 2), New PointF(rec.X, rec.Y + dist))
            Case eFrameStyle.RoundedBottomButton
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                ' Both bottom corners rounded with the bottom edge in FrameColor; top and sides in
                ' FrameShadowColor.
                Dim rec As Rectangle = New Rectangle(0 + FBorder, 0 + FBorder, Me.Width - 2 * FBorder - 1, Me.Height - 2 * FBorder - 1)
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim dist = rec.Height \ 4
                Dim rec04 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim myGP As New Drawing2D.GraphicsPath
                e.DrawArc(rp1, rec04, 360, 90)
                myGP.AddArc(rec04, 360, 90)
                e.DrawLine(rp1, myGP.GetLastPoint, New PointF(rec.X + dist, rec.Y + rec.Height))
                e.DrawArc(rp1, rec01, 90, 90)
                myGP.AddArc(rec01, 90, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(rec.X, rec.Y - FBorder / 2))
                e.DrawLine(rp2, New PointF(rec.X, rec.Y), New PointF(rec.Width, rec.Y))
                e.DrawLine(rp2, New PointF(rec.X + rec.Width - FBorder \ 2, rec.Y - FBorder / 2), New PointF(rec.X + rec.Width, rec.Y + rec.Height - dist))
            Case eFrameStyle.RoundedLeftButton
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                ' Left corners rounded with the left side in FrameColor; the other edges in
                ' FrameShadowColor.
                Dim rec As Rectangle = New Rectangle(0 + FBorder, 0 + FBorder, Me.Width - 2 * FBorder - 1, Me.Height - 2 * FBorder - 1)
                Dim rec01 As New Rectangle(rec.X, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)
                Dim rec02 As New Rectangle(rec.X, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim dist = rec.Height \ 4

                Dim myGP As New Drawing2D.GraphicsPath
                e.DrawArc(rp1, rec01, 90, 90)
                myGP.AddArc(rec01, 90, 90)
                e.DrawLine(rp1, myGP.GetLastPoint, New PointF(rec.X, rec.Y + dist))
                e.DrawArc(rp1, rec02, 180, 90)
                myGP.AddArc(rec02, 180, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(rec.X + rec.Width, rec.Y))
                e.DrawLine(rp2, New PointF(rec.X + rec.Width, rec.Y - FBorder / 2), New PointF(rec.X + rec.Width, rec.Y + rec.Height))
                e.DrawLine(rp2, New PointF(rec.X + rec.Width + FBorder / 2, rec.Y + rec.Height), New PointF(rec.X + dist, rec.Y + rec.Height))
            Case eFrameStyle.RoundedRightButton
                Dim rp1 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameColor), OuterFrameWidth)
                Dim rp2 As New Pen(Color.FromArgb(FrameAlphaBlending, FrameShadowColor), OuterFrameWidth)
                ' Right corners rounded with the right side in FrameColor; the other edges in
                ' FrameShadowColor.
                Dim rec As Rectangle = New Rectangle(0 + FBorder, 0 + FBorder, Me.Width - 2 * FBorder - 1, Me.Height - 2 * FBorder - 1)
                Dim dist = rec.Height \ 4
                Dim rec03 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y, rec.Height \ 2, rec.Height \ 2)
                Dim rec04 As New Rectangle(rec.X + rec.Width - rec.Height \ 2, rec.Y + rec.Height \ 2, rec.Height \ 2, rec.Height \ 2)

                Dim myGP As New Drawing2D.GraphicsPath

                e.DrawArc(rp1, rec03, 270, 90)
                myGP.AddArc(rec03, 270, 90)
                e.DrawLine(rp1, myGP.GetLastPoint, New PointF(rec.X + rec.Width, rec.Y + rec.Height - dist))
                e.DrawArc(rp1, rec04, 360, 90)
                myGP.AddArc(rec04, 360, 90)
                e.DrawLine(rp2, myGP.GetLastPoint, New PointF(rec.X, rec.Y + rec.Height))
                e.DrawLine(rp2, New PointF(rec.X, rec.Y + rec.Height + FBorder / 2), New PointF(rec.X, rec.Y - FBorder / 2))
                e.DrawLine(rp2, New PointF(rec.X, rec.Y), New PointF(rec.X + rec.Width - dist, rec.Y))
        End Select

    End Sub

    ''' <summary>
    ''' MouseHover fires once after the pointer rests on the control; in HotMode this shows the
    ''' frame, zoom and highlight and toggles the underline.
    ''' </summary>
    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)

        If HotMode Then
            ' Xor toggles the underline, so hover adds it to a plain font and removes it from an
            ' underlined one.
            If HotModeFontUnderline Then Me.Font = New Font(Me.Font, Me.Font.Style Xor FontStyle.Underline)

            mDrawFrame = True
            RePaint()

        End If

        MyBase.OnMouseHover(e)

    End Sub

    ''' <summary>
    ''' Reverses the hover effects; the Xor toggle undoes the one made on hover.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        If HotMode Then
            If HotModeFontUnderline Then Me.Font = New Font(Me.Font, Me.Font.Style Xor FontStyle.Underline)
            ' Hides the frame again until the next hover.
            mDrawFrame = False
            RePaint()
        End If
        ' The base call raises MouseLeave, whose handler Text3D_MouseLeave then removes any
        ' underline still set.
        MyBase.OnMouseLeave(e)
    End Sub

    ''' <summary>
    ''' Repaints after the base resize handling; the Resize handler below also invalidates the
    ''' parent.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        Me.Invalidate()
    End Sub

    Private Sub Text3D_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' The parent repaint refreshes what shows through the transparent background and the area
        ' the control no longer covers.
        If Me.Parent IsNot Nothing Then Me.Parent.Invalidate()
        Me.Invalidate()
    End Sub


    ''' <summary>
    ''' Repaints on every move so the transparent background takes up the parent's content at the
    ''' new position.
    ''' </summary>
    Private Sub Text3D_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Runs from MyBase.OnMouseLeave, after the override's own toggle; it removes an underline left
    ''' on the font whenever HotModeFontUnderline is set, whether or not HotMode is on.
    ''' </summary>
    Private Sub Text3D_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        If HotModeFontUnderline And Me.Font.Underline Then
            Me.Font = New Font(Me.Font, Me.Font.Style Xor FontStyle.Underline)
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The parent is invalidated before the base raises Move, so the old location gets redrawn.
    ''' </summary>
    Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
        If Me.Parent IsNot Nothing Then Me.Parent.Invalidate()
        MyBase.OnMove(e)
    End Sub

    ''' <summary>
    ''' Base painting, which with the transparent BackColor draws the parent's content behind the
    ''' control.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(pevent)
    End Sub

#End Region

End Class
