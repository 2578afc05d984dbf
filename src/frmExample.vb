Option Strict On
Option Explicit On 

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Matrox


Public Class frmExample

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'EXAMPLE_IMAGE:
    'Name of the picture to be loaded
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Const EXAMPLE_IMAGE As String = "Bird.mim"

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Main:
    'The main entry point for this application.
    'It initiates this instance of this form.
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <STAThread()> Public Shared Sub Main()
        ' The form hosts ActiveX controls, which need the single-threaded apartment set by
        ' STAThread.
        System.Windows.Forms.Application.Run(New frmExample())
    End Sub 'Main

#Region " Form Handler "

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'frmExample_Load:
    'Loads the buffer with the Image to be displayed
    'Initiates the form handler, Called once only
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub frmExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure in loading or copying skips every later step, including moving the form to
        ' the corner.
        Try
            'Define the image path
            Dim BmpImage As String
            ' No separator is added between the folder path and the file name.
            BmpImage = Application.ActiveMILImagesPath & EXAMPLE_IMAGE

            '**** Load the image ****
            'Load the source image to ImageBuffer.
            ImageBuffer.Load(BmpImage, True)

            'Copy a 256x240 region of the source image.
            ImageDestination.CopyRegion(ImageBuffer, Matrox.ActiveMIL.ImBandConstants.imBlue, 0, 0, Matrox.ActiveMIL.ImBandConstants.imAllBands, 0, 0, 256, 240)

            'Copy a 100x100 region of the child image.
            ImageDestination.CopyRegion(ChildImage, Matrox.ActiveMIL.ImBandConstants.imAllBands, 0, 0, Matrox.ActiveMIL.ImBandConstants.imAllBands, 50, 50, 100, 100)

            'Place the form in the top left corner.
            SetDesktopLocation(0, 0)
        Catch ex As Exception
            ' The form is shown only after Load returns; cmdNext is its AcceptButton, so Enter
            ' then ends the program.
            MessageBox.Show(ex.Message & ControlChars.NewLine & ControlChars.NewLine & "Click <Next> or press <Enter> to end. ", ex.Source)
            ' Tag starts as the string "1" but becomes the Integer 0 here.
            cmdNext.Tag = 0
        End Try
    End Sub

    ''' <summary>
    ''' End stops the process at once without calling Dispose on the form or its controls.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        End
    End Sub
#End Region

End Class
