''' <summary>
''' Holds the appearance of drawn text: an Arial font, the text, background, shade-to and box
''' colors, and flags for a transparent background, shading and a box. Equals and GetHashCode
''' compare these settings by value. Copy pushes this instance's settings into another existing
''' instance.
''' </summary>
Public Class clsFont
    Public font As New System.Drawing.Font("Arial", 9)
    Public foreColor As System.Drawing.Color = System.Drawing.Color.Black
    Public backColor As System.Drawing.Color = System.Drawing.Color.White
    Public backShadetoColor As System.Drawing.Color = System.Drawing.Color.White
    Public boxColor As System.Drawing.Color = System.Drawing.Color.Black
    Public Height As Integer
    Public AvgWidth As Integer

    Public bBackColorTransparent As Boolean = True
    Public bBackColorShadeto As Boolean = False
    Public bBox As Boolean = False

    Public Sub New()


    End Sub
    ''' <summary>
    ''' Only the size changes; the family stays Arial and every color and flag keeps its default, so
    ''' New clsFont(12) gives black Arial 12 with a transparent background.
    ''' </summary>
    Public Sub New(ByVal ISize As Integer)
        font = New System.Drawing.Font("Arial", ISize)
    End Sub
    ''' <summary>
    ''' Any argument that is not a clsFont, including Nothing, is unequal; Height and AvgWidth take
    ''' no part in the comparison.
    ''' </summary>
    Public Overrides Function Equals(ByVal ofntCls2 As Object) As Boolean
        Dim ofntCls As clsFont = TryCast(ofntCls2, clsFont)
        If ofntCls Is Nothing Then Return False
        If font.Name <> ofntCls.font.Name Then Return False
        If font.Size <> ofntCls.font.Size Then Return False
        If font.Style <> ofntCls.font.Style Then Return False
        If font.Underline <> ofntCls.font.Underline Then Return False
        If font.Strikeout <> ofntCls.font.Strikeout Then Return False
        If bBackColorTransparent <> ofntCls.bBackColorTransparent Then Return False
        If bBackColorShadeto <> ofntCls.bBackColorShadeto Then Return False
        If foreColor <> ofntCls.foreColor Then Return False
        If backColor <> ofntCls.backColor Then Return False
        If backShadetoColor <> ofntCls.backShadetoColor Then Return False
        If boxColor <> ofntCls.boxColor Then Return False
        If bBox <> ofntCls.bBox Then Return False

        Return True
    End Function
    Public Sub Copy(ByVal fntCls2 As clsFont)
        ' The target gets its own font object from Clone instead of sharing this one.
        fntCls2.font = font.Clone

        fntCls2.bBackColorTransparent = bBackColorTransparent
        fntCls2.bBackColorShadeto = bBackColorShadeto
        fntCls2.foreColor = foreColor
        fntCls2.backColor = backColor
        fntCls2.backShadetoColor = backShadetoColor
        fntCls2.boxColor = boxColor
        fntCls2.bBox = bBox
    End Sub
    ''' <summary>
    ''' Boolean.GetHashCode is 1 for True, so the three flags add 1, 3 and 7; with transparent and
    ''' box set this gives 1 Xor 7 = 6, which differs from either flag alone.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return font.Name.GetHashCode() Xor font.Size.GetHashCode() Xor font.Style.GetHashCode() Xor _
            foreColor.GetHashCode() Xor backColor.GetHashCode() Xor backShadetoColor.GetHashCode() Xor _
            boxColor.GetHashCode() Xor bBackColorTransparent.GetHashCode() Xor _
            (bBackColorShadeto.GetHashCode() * 3) Xor (bBox.GetHashCode() * 7)
    End Function
  
End Class
