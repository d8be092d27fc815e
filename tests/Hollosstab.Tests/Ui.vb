<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a person would: the start page's ACCEPT, and the modal dialogs that a
''' click opens, answered from a WinForms timer while they are shown.
''' </summary>
Module Ui

    Function OpenMain(Optional french As Boolean = False) As Form1
        ' Each test starts as a new run of the program would.
        Chargement = New Cla_Chargement
        Parametres_calcul = New Cla_ParamCalcul
        Nom_fichier = Nothing
        Dim page As New frm_PageDemarrage
        page.Show()
        If french Then page.FrenchTSM.PerformClick()
        page.B_dem.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of Form1).Last
    End Function

    ''' <summary>
    ''' Runs action; each modal form that opens meanwhile is given to the next answer in turn.
    ''' </summary>
    Sub WithAnswers(action As Action, ParamArray answers() As Action(Of Form))
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim nextAnswer = 0
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).ToList
                                   If Not seen.Contains(f) AndAlso f.Visible AndAlso nextAnswer < answers.Length Then
                                       seen.Add(f)
                                       nextAnswer += 1
                                       answers(nextAnswer - 1)(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Assert.Equal(answers.Length, nextAnswer)
    End Sub

    Function Click(text As String) As Action(Of Form)
        Return Sub(f) Controls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Function

    ''' <summary>
    ''' Types a file name in a file dialog and clicks its Save or Open button.
    ''' </summary>
    Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(d)
                   Controls(d).OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = path
                   Controls(d).OfType(Of Button).First(Function(b) {"Save", "Open"}.Contains(b.Text.Replace("&", ""))).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Fills the custom-profile form's boxes TB_1, TB_2, ... in turn and validates.
    ''' </summary>
    Function CustomProfile(ParamArray dimensions() As String) As Action(Of Form)
        Return Sub(d)
                   Dim c = DirectCast(d, Profile_Creator)
                   Dim boxes = {c.TB_1, c.TB_2, c.TB_3, c.TB_4, c.TB_5}
                   For i = 0 To dimensions.Length - 1
                       boxes(i).Text = dimensions(i)
                   Next
                   c.B_Validate.PerformClick()
               End Sub
    End Function

    Function Controls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    Sub Calculate(f As Form1)
        f.TabControl1.SelectedTab = f.Tab_Res
        f.B_Calcul.PerformClick()
    End Sub

    ''' <summary>
    ''' A dark pixel within one pixel of (x, y).
    ''' </summary>
    Function Ink(bmp As Bitmap, x As Double, y As Double) As Boolean
        For dx = -1 To 1
            For dy = -1 To 1
                If bmp.GetPixel(CInt(x) + dx, CInt(y) + dy).R < 100 Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' The pixels of an area, one every stepSize in each direction.
    ''' </summary>
    Function Pixels(bmp As Bitmap, area As Rectangle, stepSize As Integer) As IEnumerable(Of Color)
        Return From x In Enumerable.Range(0, (area.Width - 1) \ stepSize + 1)
               From y In Enumerable.Range(0, (area.Height - 1) \ stepSize + 1)
               Select bmp.GetPixel(area.X + x * stepSize, area.Y + y * stepSize)
    End Function

    Function Snapshot(c As Control) As Bitmap
        Dim bmp As New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        Return bmp
    End Function

    ''' <summary>
    ''' G: an axial force, a distributed load about y-y and a point load about z-z.
    ''' </summary>
    Sub LoadBothAxes(f As Form1, axial As String, yyDistributed As String, zzPoint As String)
        Type(f.TB_GAxialEffort, axial)
        f.CB_GyyDisLoad.Checked = True
        Type(f.TB_GyyDisLoad, yyDistributed)
        f.CB_GzzPointLoad.Checked = True
        Type(f.TB_GzzPointLoad, zzPoint)
    End Sub

    Sub Type(box As TextBox, text As String)
        box.Text = text
    End Sub

End Module
