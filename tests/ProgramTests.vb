Public Class ProgramTests

    <Fact>
    Public Sub Starts_on_an_empty_catalogue_with_the_default_categories()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()

        Assert.True(my_Main.Visible)
        Assert.Equal(0, my_Main.TreeView_TV.Nodes.Count)
        Assert.Contains("Science Fiction", my_Main.CB_Category.Items.Cast(Of String)())
        Assert.DoesNotContain("[INTERNAL_USE_DO_NOT_MODIFY]", my_Main.CB_Category.Items.Cast(Of String)())
        Assert.Equal(New Dictionary(Of String, String), my_Program.SavedMovies())
        Assert.StartsWith("Free MovieDB (0 movies / DB size [", my_Main.Text)
    End Sub

End Class
