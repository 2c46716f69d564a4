Imports GarlaRen
Imports TORTERIO.PlugInLib

''' <summary>The screens' designers run under Xvfb with every resource they read.</summary>
Public Class DesignerTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub MainScreenAndDetailPanelBuildWithTheirResources()
        Using New ModalDismisser()
            Dim detail As New ucVertragDetail(db.DataSource, New PlugInManager(), False)
            Dim tree = CType(detail.Controls.Find("trv", True).Single(), TreeView)
            Assert.Equal(30, tree.ImageList.Images.Count)
            Dim main As New VertragMain()
            Dim pic = CType(main.Controls.Find("PictureBox2", True).Single(), PictureBox)
            ' the placeholders can be seen: the filter and reload pictures, the tree's images
            Dim reload = CType(main.Controls.Find("PictureBox1", True).Single(), PictureBox).Image
            Assert.All({pic.BackgroundImage, reload, tree.ImageList.Images(0)}, Sub(i) Assert.Equal(255, CType(i, Drawing.Bitmap).GetPixel(8, 8).A))
            Assert.NotNull(main.Controls.Find("dgVertrag", True).SingleOrDefault())
            main.Dispose()
        End Using
    End Sub

End Class
