' Describes one rectangle of the calendar drawing: its position and size, an optional 3-D depth,
' fill, shading, colors, outline and an optional picture, all drawn through the calendar object
' Cal. A box can hold its place inside a container as fractions of the container's size, which the
' conversion methods turn into absolute units and back, and it can be rescaled when the container
' changes. Each draw call first rebuilds the outline pen from boxOutlineColor, so a color change
' shows on the next draw. Equality and hashing look only at style fields, not at position.
Imports WorkSched.clsBoxes
Imports WorkSched.clsGlobals

Public Class clsBox                           ' A BOX in the calendar -> a DayTime box or an Event Box

    Public ILeft As Integer = 0                        ' could name this SubBoxLeft because it subdivides the Day
    Public ITop As Integer = 0
    Public IWid As Integer = 0
    Public IHeight As Integer = 0
    ''' <summary>
    ''' Depth of the 3-D side drawn up and to the right of the box, passed to MBar and MLine.
    ''' </summary>
    Public IDepthUp As Integer = 0
    Public IDepthRight As Integer = 0
    ''' <summary>
    ''' A picture box draws its image only when IFill is 1.
    ''' </summary>
    Public IFill As Integer = 1
    Public I3D As Integer = 0
    Public ITransparent As Integer = 0
    Public IShade As Integer = 0
    Public IColor As System.Drawing.Color = Color.White
    Public ShadeToColor As System.Drawing.Color = Color.White
    Public boxOutlineColor As Color = Color.Black
    Public bBox As Boolean = True
    ''' <summary>
    ''' When set, every draw method does nothing.
    ''' </summary>
    Public bOff As Boolean = False
    Public bUserPositioned As Boolean = False      ' set if user moves and resizes
    ''' <summary>
    ''' Margins of the box inside a container as fractions of the container's width or height, read
    ''' and written by the conversion methods below.
    ''' </summary>
    Public PerOffLeft As Double
    Public PerOffTop As Double
    Public PerOffRight As Double
    Public PerOffBottom As Double
    Public strToolTip As String
    Public bPicture As Boolean = False
    Public strPictureFile As String = ""
    ''' <summary>
    ''' Outline pen, disposed and rebuilt by ResetPen before each drawing call.
    ''' </summary>
    Dim mPen As Pen
    Public Sub New()
    End Sub

    Public Sub New(ILeft As Integer, ITop As Integer, IHeight As Integer, IWid As Integer)
        SetLocation(ILeft, ITop, IHeight, IWid)
    End Sub

    ''' <summary>
    ''' A picture box draws its image when the file exists and IFill is 1, then draws an unfilled
    ''' outline only if bBox is set. Any other box is drawn by MBar with its own fill and 3-D
    ''' settings. A box that is both 3-D and transparent also gets zero-width and zero-height bars,
    ''' a bar shifted right by IDepthRight up to ITopTop, and two diagonal lines from its left
    ''' corners.
    ''' </summary>
    Public Sub Draw() ' implements drawing a const size box at an absolute position
        If (bOff = False) Then
            If (bPicture = True) Then
                If (System.IO.File.Exists(strPictureFile) And IFill = 1) Then
                    ' Using disposes the image right after drawing, so the file is not held open
                    ' between draws; the image is placed at Cal.LocBox's corner plus ILeft and
                    ' ITop.
                    Using img As Image = Image.FromFile(strPictureFile)
                        Cal.PlotObj.DrawImage(img, Cal.LocBox.ILeft + ILeft, Cal.LocBox.ITop + ITop, IWid, IHeight)
                    End Using
                End If
                If (bBox = True) Then
                    ResetPen()
                    Cal.MBar(ILeft, ITop, IWid, IHeight, IDepthUp, IDepthRight, 0, 0, IColor, IShade, ShadeToColor, bBox, mPen)
                End If
            Else
                ResetPen()
                Cal.MBar(ILeft, ITop, IWid, IHeight, IDepthUp, IDepthRight, IFill, I3D, IColor, IShade, ShadeToColor, bBox, mPen)
                If (I3D = 1 AndAlso ITransparent = 1) Then
                    Cal.MBar(ILeft, ITop, 0, IHeight, IDepthUp, IDepthRight, IFill, I3D, IColor, IShade, ShadeToColor, bBox, mPen)
                    Cal.MBar(ILeft, IBottom, IWid, 0, IDepthUp, IDepthRight, IFill, I3D, IColor, IShade, ShadeToColor, bBox, mPen)

                    Cal.MBar(ILeft + IDepthRight, ITopTop, IWid, IHeight, IDepthUp, IDepthRight, 0, 0, IColor, IShade, ShadeToColor, bBox, mPen)
                    Cal.MBar(IRight, ITop, 0, IHeight, IDepthUp, IDepthRight, IFill, I3D, IColor, IShade, ShadeToColor, bBox, mPen)
                    Cal.MLine(ILeft, ITop, IDepthRight, -IDepthUp, mPen)
                    Cal.MLine(ILeft, IBottom, IDepthRight, -IDepthUp, mPen)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Disposing the old pen before making a new one keeps repeated redraws from piling up
    ''' undisposed pens.
    ''' </summary>
    Private Sub ResetPen()
        If (mPen IsNot Nothing) Then mPen.Dispose()
        mPen = New Pen(boxOutlineColor)
    End Sub
    Public Sub DrawFrontOutline()
        If (bOff = False) Then
            ResetPen()
            Cal.MBar(ILeft, ITop, IWid, IHeight, 0, 0, 0, 0, IColor, IShade, ShadeToColor, bBox, mPen)
        End If
    End Sub
    Public Sub DrawHorzLine(ByVal IUnitsFromTop As Integer)
        If (bOff = False) Then
            ResetPen()
            Cal.MLine(ILeft, ITop + IUnitsFromTop, IWid, 0, mPen)
        End If
    End Sub
    Public Sub DrawVertLine(ByVal IUnitsFromLeft As Integer)
        If (bOff = False) Then
            ResetPen()
            Cal.MLine(ILeft + IUnitsFromLeft, ITop, 0, IHeight, mPen)
        End If
    End Sub

    ''' <summary>
    ''' Copies only geometry, the fractional margins, the user-positioned flag and the tooltip; Box2
    ''' keeps its own colors, depth, fill and picture settings.
    ''' </summary>
    Public Sub CopyTo(Box2 As clsBox)

        Box2.ILeft = ILeft
        Box2.ITop = ITop
        Box2.IWid = IWid
        Box2.IHeight = IHeight
        Box2.PerOffLeft = PerOffLeft
        Box2.PerOffTop = PerOffTop
        Box2.PerOffRight = PerOffRight
        Box2.PerOffBottom = PerOffBottom

        Box2.bUserPositioned = bUserPositioned
        Box2.strToolTip = strToolTip
    End Sub

    ''' <summary>
    ''' Gives ITop and ILeft relative to the container's own corner, since the container's ITop and
    ''' ILeft are not added; for example, PerOffTop 0.25 in a container 200 high gives ITop 50.
    ''' </summary>
    Public Sub SetITopILeftFromPercentOffPos(ContainerBox As clsBox)
        'Convert percent positions to Absolute Left and Top
        Me.ITop = CType(ContainerBox.IHeight * Me.PerOffTop, Integer)
        Me.ILeft = CType(ContainerBox.IWid * Me.PerOffLeft, Integer)
    End Sub
    ''' <summary>
    ''' Inverse of the method above; a container with zero height or width leaves that fraction as
    ''' it was rather than dividing by zero.
    ''' </summary>
    Public Sub SetPercentOffPosFromITopILeft(ContainerBox As clsBox)
        If (ContainerBox.IHeight > 0) Then PerOffTop = CType(ITop, Double) / CType(ContainerBox.IHeight, Double)
        If (ContainerBox.IWid > 0) Then PerOffLeft = CType(ILeft, Double) / CType(ContainerBox.IWid, Double)

    End Sub
    ''' <summary>
    ''' Places the box inside the container by its four margins; for example, a container at ILeft
    ''' 10 and width 200, with PerOffLeft 0.1 and PerOffRight 0.2, gives ILeft 30 and IWid 140.
    ''' </summary>
    Public Sub SetAbsLeftRightTopBottomFromPercentOffLeftRightTopBottom(ContainerBox As clsBox)
        'Convert percent positions to Absolute Left and Top
        Me.ITop = CType(ContainerBox.ITop + ContainerBox.IHeight * Me.PerOffTop, Integer)
        Me.ILeft = CType(ContainerBox.ILeft + ContainerBox.IWid * Me.PerOffLeft, Integer)
        Me.IWid = CType(ContainerBox.IWid - ContainerBox.IWid * (Me.PerOffLeft + Me.PerOffRight), Integer)
        Me.IHeight = CType(ContainerBox.IHeight - ContainerBox.IHeight * (Me.PerOffTop + Me.PerOffBottom), Integer)
    End Sub

    Public Sub SetPercentOffLeftRightTopBottomFromAbsLeftRightTopBottom(ContainerBox As clsBox)

        ' Offsets are measured from the container's own ITop and ILeft, as the absolute setter above
        ' adds them back. For example, a container at ITop 100 with height 200, and ITop 120 with
        ' IHeight 160, give PerOffTop 0.1 and PerOffBottom 0.1.
        If (ContainerBox.IHeight > 0) Then PerOffTop = CType(ITop - ContainerBox.ITop, Double) / CType(ContainerBox.IHeight, Double)
        If (ContainerBox.IWid > 0) Then PerOffLeft = CType(ILeft - ContainerBox.ILeft, Double) / CType(ContainerBox.IWid, Double)
        If (ContainerBox.IHeight > 0) Then PerOffBottom = 1 - CType(IBottom - ContainerBox.ITop, Double) / CType(ContainerBox.IHeight, Double)
        If (ContainerBox.IWid > 0) Then PerOffRight = 1 - CType(IRight - ContainerBox.ILeft, Double) / CType(ContainerBox.IWid, Double)

    End Sub

    ''' <summary>
    ''' Scales size and position by the ratio of the new container size to the old one, so the box
    ''' keeps its proportions; for example, IWid 50 in an old width of 100 and a new width of 300
    ''' becomes 150. A zero-sized old container leaves that dimension unchanged.
    ''' </summary>
    Public Sub SetNewContainedSizePosFromOld(OldContainerBox As clsBox, NewContainerBox As clsBox)

        If (OldContainerBox.IHeight > 0) Then Me.IHeight = CType(Me.IHeight / OldContainerBox.IHeight * NewContainerBox.IHeight, Integer)
        If (OldContainerBox.IWid > 0) Then Me.IWid = CType(Me.IWid / OldContainerBox.IWid * NewContainerBox.IWid, Integer)
        If (OldContainerBox.IWid > 0) Then Me.ILeft = CType(Me.ILeft / OldContainerBox.IWid * NewContainerBox.IWid, Integer)
        If (OldContainerBox.IHeight > 0) Then Me.ITop = CType(Me.ITop / OldContainerBox.IHeight * NewContainerBox.IHeight, Integer)
    End Sub

    ''' <summary>
    ''' Compares only transparency, shade, the three colors, bBox and bOff, ignoring position and
    ''' size. A box that is user-positioned, holds a picture or names a picture file is never
    ''' reported equal to any box.
    ''' </summary>
    Public Overrides Function Equals(ByVal oMBx As Object) As Boolean
        Dim MBx2 As clsBox

        MBx2 = TryCast(oMBx, clsBox)
        If MBx2 Is Nothing Then Return False

        If (Me.ITransparent <> MBx2.ITransparent) Then
            Return False
        ElseIf (Me.IShade <> MBx2.IShade) Then
            Return False
        ElseIf (Me.IColor <> MBx2.IColor) Then
            Return False
        ElseIf (Me.ShadeToColor <> MBx2.ShadeToColor) Then
            Return False
        ElseIf (Me.boxOutlineColor <> MBx2.boxOutlineColor) Then
            Return False
        ElseIf (Me.bBox <> MBx2.bBox) Then
            Return False
        ElseIf (Me.bOff <> MBx2.bOff) Then
            Return False
        ElseIf (Me.bUserPositioned = True) Then
            Return False
        ElseIf (Me.bPicture = True) Then
            Return False
        ElseIf (Me.strPictureFile.Length <> 0) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' XORs the style fields that Equals compares, so boxes that compare equal always get the same
    ''' hash.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return ITransparent.GetHashCode() Xor IShade.GetHashCode() Xor IColor.GetHashCode() Xor ShadeToColor.GetHashCode() Xor boxOutlineColor.GetHashCode() Xor bBox.GetHashCode() Xor bOff.GetHashCode()
    End Function

    ''' <summary>
    ''' A negative height or width is turned around by moving the top or left edge, so the box
    ''' covers the same area with a positive size; for example, ITop 100 with height -40 becomes
    ''' ITop 60 with height 40.
    ''' </summary>
    Public Sub SetLocation(ILeftI As Integer, ITopI As Integer, IHeightI As Integer, IWidI As Integer)
        ILeft = ILeftI
        IHeight = IHeightI
        ITop = ITopI
        IWid = IWidI
        If (IHeight < 0) Then
            ITop += IHeight
            IHeight = -IHeight
        End If
        If (IWid < 0) Then
            ILeft += IWid
            IWid = -IWid
        End If
    End Sub

    Public ReadOnly Property IBottom() As Integer
        Get
            Return ITop + IHeight
        End Get
    End Property
    Public ReadOnly Property IRight() As Integer
        Get
            Return ILeft + IWid
        End Get
    End Property
    ''' <summary>
    ''' Top edge raised by the calendar's IDepthUp, which Draw uses for its shifted bar.
    ''' </summary>
    Public ReadOnly Property ITopTop() As Integer
        Get
            Return ITop - Cal.IDepthUp
        End Get
    End Property
    ''' <summary>
    ''' Right edge pushed out by the calendar's IDepthRight.
    ''' </summary>
    Public ReadOnly Property IRightRight() As Integer
        Get
            Return IRight + Cal.IDepthRight
        End Get
    End Property

End Class
