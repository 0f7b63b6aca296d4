Imports System.IO.Ports
Imports System.IO.Compression
Imports System.Text
Imports NET.MegaGrid.Data
Imports NET.MegaGrid.Data.Classes
Imports NET.MegaGrid.Data.Classes.Settings.Columns
Imports NET.MegaGrid.Data.Classes.Settings.Classes.Data
Imports NET.MegaGrid.Data.Classes.Settings.Cells
Imports System.Security.Permissions
Imports System.Management
Imports System.Data.SQLite
Imports System.Windows

Partial Public Class Inicio
    Inherits System.Windows.Forms.RibbonForm

    Private Shared processOutput As StringBuilder = Nothing


    Private Function GetRandomColor(ByVal r As Random) As Color
        If r Is Nothing Then
            ' A Random made here is seeded from the current millisecond, so two made in the same
            ' millisecond give the same colours.
            r = New Random(DateTime.Now.Millisecond)
        End If
        ' The upper bound of Next is exclusive, so known-colour values 1 to 149 can be picked.
        Return Color.FromKnownColor(r.Next(1, 150))
    End Function

    Private Sub InitLists()
        'We are going to create some images of different color depending on the button index
        'In the end we will have 256 possible different images each one with the same gradient but
        'with a different solid color. These images will be stored in this array
        Dim imgs(255) As Image
        ' ensure they have the same background color as the ribbon for a smoother look
        Me.BackColor = ribbon1.Theme.RendererColorTable.RibbonBackground
        ' Buttons List 
        Dim rbx As RibbonButtonList
        Dim rbl As RibbonButtonList
        Dim rand As New Random()

        ' Create image buttons with different color
        ' At this point we will create the images 32x32 pixels
        Dim rect As Rectangle = New Rectangle(3, 3, 26, 26)
        ' The rectangle is inset by 3 so the 3-pixel border, centred on the path, stays inside the
        ' 32x32 bitmap (1.5 to 30.5).
        Using gp As Drawing2D.GraphicsPath = RibbonProfessionalRenderer.RoundRectangle(rect, 4)
            ' Lets create the icons
            Dim rect32 As Rectangle = New Rectangle(0, 0, 32, 32)
            Using gp32 As Drawing2D.GraphicsPath = RibbonProfessionalRenderer.RoundRectangle(rect32, 4)
                For index As Integer = 0 To imgs.Length - 1
                    ' Lest create the bitmap
                    Dim bm As New Bitmap(32, 32)
                    Using g As Graphics = Graphics.FromImage(bm)
                        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                        ' Calculate the color by multiplying the index with 255 / imgs array length
                        Using brsh As SolidBrush = New SolidBrush(Color.FromArgb(255, index * CInt(255 / imgs.Length), 0))
                            g.FillPath(brsh, gp)
                        End Using
                        Using pn As New Pen(Color.White, 3)
                            g.DrawPath(pn, gp)
                        End Using
                        ' The thin line is drawn after the white pen so it shows along the middle
                        ' of the wide border.
                        g.DrawPath(Pens.Wheat, gp)
                        ' Captions start at 1, so the images read 1 to 256.
                        g.DrawString(Convert.ToString(index + 1), Me.Font, Brushes.White, New Point(10, 10))
                    End Using
                    ' Add some image
                    imgs(index) = bm
                    ' Create a RibbonButton with that image
                    Dim rb As RibbonButton = New RibbonButton()
                    rb.Image = bm
                Next
            End Using
        End Using
        ' We will use a RibbonButtonList that have a smart layout arrangement
        ' that is usufull when there are lots of buttons with images. We will create a list
        ' with a button for each image previously created
        rbl = New RibbonButtonList()
        For index As Integer = 0 To imgs.Length - 1
            Dim rb2 As RibbonButton = New RibbonButton()
            rb2.Image = imgs(index)
            ' Add the button to the list
            rbl.Buttons.Add(rb2)
        Next
        ' ********************************* Create color blocks list ********************************************
        ' We create an array of RibbonButtons filled with Bitmaps of random color blocks
        Dim blockButtons(30) As RibbonButton
        Dim fwidth As Integer = 16
        Dim blocksCount As Integer = 4
        Dim blocksSpace As Integer = 2
        For i As Integer = 0 To blockButtons.Length - 1
            ' Each strip is (16 + 2) * 4 = 72 pixels wide. It is one pixel taller than a block
            ' because DrawRectangle covers width + 1 pixels.
            Dim bmBlocks As Bitmap = New Bitmap((fwidth + blocksSpace) * blocksCount, fwidth + 1)
            ' Get random colors to paint the image
            Dim colorNames() As String = New String(blocksCount - 1) {}
            Using gd As Graphics = Graphics.FromImage(bmBlocks)
                For block As Integer = 0 To blocksCount - 1
                    Dim c As Color = GetRandomColor(rand)
                    ' The caption lists the colour names in the same order as the blocks.
                    colorNames(block) = c.Name
                    Using brs As SolidBrush = New SolidBrush(c)
                        gd.FillRectangle(brs, New Rectangle(block * (fwidth + blocksSpace), 0, fwidth, fwidth))
                    End Using
                    ' The outline is drawn after the fill so the fill does not cover it.
                    gd.DrawRectangle(Pens.Gray, New Rectangle(block * (fwidth + blocksSpace), 0, fwidth, fwidth))
                Next
            End Using
            ' Every button gets the same 72x17 image size.
            blockButtons(i) = New RibbonButton(bmBlocks)
            blockButtons(i).Text = String.Join(", ", colorNames)
            ' Create images of the same size
            blockButtons(i).MaxSizeMode = RibbonElementSizeMode.Medium
            blockButtons(i).MinSizeMode = RibbonElementSizeMode.Medium
        Next

        rbx = New RibbonButtonList(blockButtons)

        rbx.FlowToBottom = False
        ' In this case we prefer not to display the vertical scroll bar in case there isn't enought items
        rbx.ItemsSizeInDropwDownMode = New Size(1, 10)
    End Sub

End Class
