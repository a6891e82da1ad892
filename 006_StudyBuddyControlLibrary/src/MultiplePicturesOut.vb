''' <summary>
''' Shows the picture answers as picture buttons, two by two, shuffled when the question rotates
''' its answers. The chosen answer becomes the current one.
''' </summary>
Public Class MultiplePicturesOut
    Inherits MultipleChoiceOut

    Public Overrides Sub DisplayAnswers()
        ClearAnswers()
        NoAnswer = True
        Dim i As Integer = 0
        For Each ans As Answer In Choices(Question)
            Dim rdo As New RadioButton
            rdo.Appearance = Appearance.Button
            rdo.TextImageRelation = TextImageRelation.ImageAboveText
            rdo.Text = ans.Answer
            rdo.Tag = ans
            rdo.SetBounds((i Mod 2) * (Width \ 2), (i \ 2) * (Height \ 2), Width \ 2, Height \ 2)
            If ans.HasPicture Then
                Dim sFile As String = ModuleVer.GetImageFilePath(ans.Picture)
                If IO.File.Exists(sFile) Then rdo.Image = New Bitmap(Image.FromFile(sFile), Width \ 2 - 8, Height \ 2 - 24)
            End If
            AddHandler rdo.CheckedChanged, AddressOf Choice_CheckedChanged
            Controls.Add(rdo)
            i += 1
        Next
    End Sub

End Class
