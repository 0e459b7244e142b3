Imports System.Drawing
Imports System.Drawing.Imaging

''' <summary>
''' Generates metadata for the <see cref="EImage"/>.  
''' Processes the original image by generating an EImageScan object
''' If the <see cref="Threshold"/> for black is sat to 10 then any pixels with a color less than 10 will be considered black.  This is a simply a black and white filter.
''' As part of this pass, the image is divided into cells of width * height = <see cref="FactorCell"/>^2
''' It is a simple ordered collection that contains the summary if the original image.  
''' A cell containing a pixel with a grayscale value below the threshold is set to black (0 = black). 
''' All other cells stay white (255).
''' </summary>
Public Class EImageScan
	Implements IDisposable

	Private m_factorCell As Integer
	Private m_threshold As Byte

       Private m_width As Integer
       Private m_height As Integer

       Private m_horizontalScan As Integer = 0

	''' <summary>
	''' m_bytes holds one Black or White value per cell and m_bytesOK one NotVisited or Visited
	''' flag per cell; both are row-major, indexed y * m_width + x.
	''' </summary>
	Private m_bytes As Byte() = Nothing
	Private m_bytesOK As Byte() = Nothing

	Private Const Black As Byte = 0
	Private Const White As Byte = 255

	Private Const NotVisited As Byte = 0
	Private Const Visited As Byte = 1

	Public Sub New(_EImage As EImage, ByVal _FactorCell As Integer, ByVal _Threshold As Byte)
		m_factorCell = _FactorCell

		' A factor below 1 becomes 1, so the cell size divisions never divide by zero and
		' every cell covers at least one pixel.
		If m_factorCell < 1 Then
			m_factorCell = 1
		End If

		m_threshold = _Threshold

           ' Integer division drops the remainder, so we add one.
           m_width = (_EImage.Width \ m_factorCell) + 1
           m_height = (_EImage.Height \ m_factorCell) + 1


           ' Example: a 105 x 40 image with factor 10 gives 11 x 5 cells, 55 in all, and the last
           ' column starts at pixel 100. A size that divides evenly still gets one more column or
           ' row.
           m_horizontalScan = (m_width) * (m_height)


           ReDim m_bytesOK(m_horizontalScan - 1)
           ReDim m_bytes(m_horizontalScan - 1)

           ' Every cell starts white and unvisited. Only the loop below turns cells black.
           For i As Integer = 0 To m_horizontalScan - 1
			m_bytes(i) = White
			m_bytesOK(i) = NotVisited
		Next

		For x As Integer = 0 To m_width - 1
			For y As Integer = 0 To m_height - 1
				' Function see below
				If IsBlack(_EImage, x * m_factorCell, y * m_factorCell) Then
					' Row-major index, the same layout that IsBlackPixel, IsVisited and
					' MarkVisited read.
					m_bytes(y * m_width + x) = Black
				End If
			Next
		Next

	End Sub

	''' <summary>
	''' Obviously, checks if factorCell block has a pixel below the threshold.
	''' </summary>
	Private Function IsBlack(_EImage As EImage, ByVal _X As Integer, ByVal _Y As Integer) As Boolean
		' We want to check if the block contains a pixel below the Threshold
		' thus it is black, 

		For x As Integer = _X To _X + m_factorCell - 1
			For y As Integer = _Y To _Y + m_factorCell - 1
				' Strict less-than, so a grey value equal to the threshold counts as white. A
				' threshold of 0 leaves every cell white.
				If _EImage.GetPixelColor(x, y) < m_threshold Then
					' One dark pixel is enough to make the whole cell black.
					Return True
				End If
			Next
		Next

		Return False
	End Function

       ''' <summary>
       ''' After Dispose the arrays are Nothing, so IsBlackPixel, IsVisited and MarkVisited throw
       ''' NullReferenceException.
       ''' </summary>
       Public Sub Dispose() Implements IDisposable.Dispose
           ' Gotta be nice here
           m_bytes = Nothing
           m_bytesOK = Nothing
       End Sub

       ''' <summary>
       ''' The Width of the scan in cells, NOT in pixels!
       ''' </summary>
       Public ReadOnly Property Width As Integer
           Get
               Return m_width
           End Get
       End Property

       ''' <summary>
       ''' The Height of the scan in cells, NOT in pixels!
       ''' </summary>
       Public ReadOnly Property Height As Integer
           Get
               Return m_height
           End Get
       End Property

       ''' <summary>
       ''' FactorCell unit = pixels
       ''' </summary>
       Public ReadOnly Property FactorCell As Integer
           Get
               Return m_factorCell
           End Get
       End Property

       ''' <summary>
       ''' Recommanded, 0-150
       ''' </summary>
       Public ReadOnly Property Threshold As Byte
           Get
               Return m_threshold
           End Get
       End Property

       ''' <summary>
       ''' Checks the given index in m_bytes if is black.
       ''' </summary>
       ''' <returns>Return True if an index value is black</returns>
       Public Function IsBlackPixel(ByVal x As Integer, ByVal y As Integer) As Boolean
           ' x and y are cell coordinates, not pixels, and are not range-checked. Callers keep 0
           ' <= x < Width and 0 <= y < Height.
           Return Me.m_bytes(y * Me.m_width + x) = Black
       End Function

       ''' <summary>
       ''' Checks the given index in m_bytesOK, if the pixel or index has already been visited.
       ''' </summary>
       ''' <returns>Return True if previously visited</returns>
       Public Function IsVisited(ByVal x As Integer, ByVal y As Integer) As Boolean
           Return Me.m_bytesOK(y * Me.m_width + x) = Visited
       End Function

       ''' <summary>
       ''' Marks the given index in m_bytesOK as visited.
       ''' </summary>
       Friend Sub MarkVisited(ByVal x As Integer, ByVal y As Integer)
           ' Only the visited flag changes. The black or white value stays as scanned.
           Me.m_bytesOK(y * Me.m_width + x) = Visited
       End Sub

	''' <summary>
	''' 找到下一个点
	''' </summary>
	''' <param name="p">当前点</param>
	''' <param name="direction">方向(1-8)</param>
	Friend Function GetAdjacentPoint(ByVal p As DPoint, ByVal direction As Integer) As DPoint
		' Directions run clockwise with y growing downward: 1 right, 2 down-right, 3 down, 4
		' down-left, 5 left, 6 up-left, 7 up, 8 up-right.
		Select Case direction
			Case 1
				If p.x < Width - 1 Then
					Return New DPoint(CInt(p.x + 1), CInt(p.y))
				End If
				Exit Select
			Case 2
				If p.y < Height - 1 AndAlso p.x < Width - 1 Then
					Return New DPoint(CInt(p.x + 1), CInt(p.y + 1))
				End If
				Exit Select
			Case 3
				If p.y < Height - 1 Then
					Return New DPoint(CInt(p.x), CInt(p.y + 1))
				End If
				Exit Select
			Case 4
				If p.x > 0 AndAlso p.y < Height - 1 Then
					Return New DPoint(CInt(p.x - 1), CInt(p.y + 1))
				End If
				Exit Select
			Case 5
				If p.x > 0 Then
					Return New DPoint(CInt(p.x - 1), CInt(p.y))
				End If
				Exit Select
			Case 6
				If p.x > 0 AndAlso p.y > 0 Then
					Return New DPoint(CInt(p.x - 1), CInt(p.y - 1))
				End If
				Exit Select
			Case 7
				If p.y > 0 Then
					Return New DPoint(CInt(p.x), CInt(p.y - 1))
				End If
				Exit Select
			Case 8
				If p.x < Width - 1 AndAlso p.y > 0 Then
					Return New DPoint(CInt(p.x + 1), CInt(p.y - 1))
				End If
				Exit Select
		End Select
		' Reached when the neighbour would leave the grid or the direction is outside 1 to 8.
		Return Nothing
	End Function
End Class
