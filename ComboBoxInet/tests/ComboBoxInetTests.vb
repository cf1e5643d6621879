''' <summary>
''' Exercises the ComboBoxInet control in xUnit facts, each creating and disposing its own instance.
''' The first renders the control through DrawToBitmap and checks pixels: a lightened border colour
''' just above the fill, the background colour inside, a corner pixel left uncovered by the rounded
''' shape, and a 16 by 16 icon image. The second places the control on a shown form, because a combo
''' only drops down once its window exists, then clicks the icon and selects an item. It expects the
''' list open, the item's text in Texts, and the inner list as the sender of OnSelectedIndexChanged.
''' The third sets Simple and then DropDown, and expects Simple to stay.
''' </summary>
Public Class ComboBoxInetTests
    <Fact>
    Public Sub PaintsRoundedBorderOverFillAndLoadsItsIcon()
        Using c As New Global.ComboBoxInet.ComboBoxInet()
            c.Size = New Size(200, 60)
            c.BorderColor = Color.Red
            c.BorderWidth = 4
            c.BackgroundColor = Color.Blue
            Using bmp As New Bitmap(200, 60)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    c.DrawToBitmap(bmp, New Rectangle(0, 0, 200, 60))
                End Using
                ' Inset 10 px: outer half of the border above the fill, fill inside, corner left open.
                Assert.Equal(ControlPaint.Light(Color.Red, 0).ToArgb(), bmp.GetPixel(100, 9).ToArgb())
                Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(100, 30).ToArgb())
                Assert.NotEqual(Color.Blue.ToArgb(), bmp.GetPixel(10, 10).ToArgb())
            End Using
            Assert.Equal(New Size(16, 16), c.Btn_Icon.BackgroundImage.Size)
        End Using
    End Sub

    <Fact>
    Public Sub IconClickDropsListAndSelectionShowsInLabel()
        Using f As New Form(), c As New Global.ComboBoxInet.ComboBoxInet()
            f.Controls.Add(c)
            c.Items.AddRange(New Object() {"Sequential", "Random"})
            Dim raised As Object = Nothing
            AddHandler c.OnSelectedIndexChanged, Sub(s, e) raised = s
            f.Show()
            c.Btn_Icon.PerformClick()
            Assert.True(c.Cmb_List.DroppedDown)
            c.SelectedIndex = 1
            Assert.Equal("Random", c.Texts)
            Assert.Same(c.Cmb_List, raised)
        End Using
    End Sub

    <Fact>
    Public Sub SimpleDropDownStyleIsKept()
        Using c As New Global.ComboBoxInet.ComboBoxInet()
            c.DropDownStyle = ComboBoxStyle.Simple
            c.DropDownStyle = ComboBoxStyle.DropDown
            Assert.Equal(ComboBoxStyle.Simple, c.DropDownStyle)
        End Using
    End Sub
End Class
