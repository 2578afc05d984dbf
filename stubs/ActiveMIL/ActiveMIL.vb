' Stand-in for the ActiveMIL controls, which can't be had here: plain Windows Forms controls with
' just the members that frmExample uses. Images are 3-band RGB, held in a Bitmap.

Namespace Matrox.ActiveMIL

    'The bands of an image that a copy reads or writes.
    Public Enum ImBandConstants
        imAllBands = -1
        imBlue = 131072
    End Enum

End Namespace

Namespace AxMatrox.ActiveMIL

    'What every control holds: its design-time state, which is Nothing here, and the designer's
    'BeginInit and EndInit.
    Public Class AxMControl
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class AxMApplication
        Inherits AxMControl

        'The images folder, ending in a directory separator: the one that ACTIVEMIL_IMAGES_PATH
        'names when it is set, else the Images folder beside the program.
        Public ReadOnly Property ActiveMILImagesPath As String
            Get
                Dim Folder As String = Environment.GetEnvironmentVariable("ACTIVEMIL_IMAGES_PATH")
                If String.IsNullOrEmpty(Folder) Then Folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images")
                Return Folder.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            End Get
        End Property
    End Class

    Public Class AxMSystem
        Inherits AxMControl
    End Class

    Public Class AxMImage
        Inherits AxMControl

        Private Pixels As Bitmap

        Public Property SizeX As Integer
        Public Property SizeY As Integer

        'A child image reads and writes its parent's pixels, from the parent's top-left corner.
        Public Property ParentImage As AxMImage

        Friend Function Area() As Rectangle
            Return New Rectangle(0, 0, SizeX, SizeY)
        End Function

        Friend Function Buffer() As Bitmap
            If ParentImage IsNot Nothing Then Return ParentImage.Buffer()
            If Pixels Is Nothing OrElse Pixels.Size <> Area().Size Then Pixels = New Bitmap(SizeX, SizeY)
            Return Pixels
        End Function

        'Reads any file that System.Drawing reads, whatever its extension. With ChangeAttributes
        'the image takes the file's size, else it keeps its own and takes the part that fits.
        Public Sub Load(ByVal FileName As String, ByVal ChangeAttributes As Boolean)
            Using Picture As Bitmap = CType(Image.FromFile(FileName), Bitmap)
                If ChangeAttributes Then
                    SizeX = Picture.Width
                    SizeY = Picture.Height
                End If
                Dim Target As Bitmap = Buffer()
                For Y As Integer = 0 To Math.Min(SizeY, Picture.Height) - 1
                    For X As Integer = 0 To Math.Min(SizeX, Picture.Width) - 1
                        Target.SetPixel(X, Y, Picture.GetPixel(X, Y))
                    Next
                Next
            End Using
        End Sub

        'Copies the SizeX by SizeY pixels of Source at (SourceX, SourceY) into this image at
        '(DestX, DestY). A single source band feeds every destination band, and a single
        'destination band receives only that band.
        Public Sub CopyRegion(ByVal Source As AxMImage, ByVal SourceBand As Matrox.ActiveMIL.ImBandConstants, ByVal SourceX As Integer, ByVal SourceY As Integer, ByVal DestBand As Matrox.ActiveMIL.ImBandConstants, ByVal DestX As Integer, ByVal DestY As Integer, ByVal SizeX As Integer, ByVal SizeY As Integer)
            If Not (Source.Area().Contains(New Rectangle(SourceX, SourceY, SizeX, SizeY)) AndAlso Area().Contains(New Rectangle(DestX, DestY, SizeX, SizeY))) Then
                Throw New ArgumentException("The region reaches outside the source or the destination image.")
            End If
            Dim From As Bitmap = Source.Buffer()
            Dim Target As Bitmap = Buffer()
            For Y As Integer = 0 To SizeY - 1
                For X As Integer = 0 To SizeX - 1
                    Dim Pixel As Color = From.GetPixel(SourceX + X, SourceY + Y)
                    If SourceBand = Matrox.ActiveMIL.ImBandConstants.imBlue Then Pixel = Color.FromArgb(Pixel.B, Pixel.B, Pixel.B)
                    If DestBand = Matrox.ActiveMIL.ImBandConstants.imBlue Then
                        Dim Kept As Color = Target.GetPixel(DestX + X, DestY + Y)
                        Pixel = Color.FromArgb(Kept.R, Kept.G, Pixel.B)
                    End If
                    Target.SetPixel(DestX + X, DestY + Y, Pixel)
                Next
            Next
        End Sub
    End Class

    Public Class AxMDisplay
        Inherits AxMControl

        'The image that the display shows.
        Public Property Image As AxMImage

        'Paints the image's current pixels at the top-left corner.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Image IsNot Nothing Then e.Graphics.DrawImage(Image.Buffer(), Image.Area(), Image.Area(), GraphicsUnit.Pixel)
        End Sub
    End Class

End Namespace
