Imports System.IO
Imports Xunit

' Form3, the main window: hide a folder, make it visible, and the list kept between starts.
Public Class MainWindowTests

    ''' <summary>
    ''' Copies the list's items on the UI thread, so the test compares a snapshot and not the live
    ''' collection.
    ''' </summary>
    Private Shared Function Listed(program As Session) As Object()
        Return program.Ui(Function() My.Forms.Form3.ListBox1.Items.Cast(Of Object).ToArray())
    End Function

    ''' <summary>
    ''' Click only posts the click. A later Ui or Listed call on the same thread runs after the
    ''' handler has finished, unless the handler stops in a MsgBox.
    ''' </summary>
    Private Shared Sub Hide(program As Session, folder As String)
        program.Ui(Sub() My.Forms.Form3.TextBox1.Text = folder)
        program.Click(Function() My.Forms.Form3.Button2)
    End Sub

    <Fact>
    Sub HidingListsTheFolderAndKeepsItsPath()
        Dim folder = Session.NewFolder()
        Dim trip = Path.Combine(folder, "Trip")
        Dim otherTrip = Path.Combine(folder, "Other", "Trip")
        Directory.CreateDirectory(trip)
        Directory.CreateDirectory(otherTrip)
        Session.FirstStart("secret", Sub(program)
                                         program.Click(Function() My.Forms.Form3.Button2)
                                         Assert.Equal("You must select a folder", program.Message())
                                         Assert.Empty(Listed(program))
                                         ' The refused hide must not create items.txt.
                                         Assert.False(File.Exists("C:\hidebox\items\items.txt"))
                                         Hide(program, trip)
                                         ' This read comes before the file checks, so the click
                                         ' handler has finished writing when they run.
                                         Assert.Equal(New Object() {"Trip"}, Listed(program))
                                         ' Each hidden folder gets a text file named after the
                                         ' listed name, holding the folder's full path.
                                         Assert.Equal(trip, File.ReadAllText("C:\Westeros\Trip.txt"))
                                         Assert.Equal("Trip", File.ReadAllText("C:\hidebox\items\items.txt"))
                                         Hide(program, otherTrip)
                                         ' The last folder name "Trip" is already listed, so
                                         ' Other\Trip becomes "Trip (2)". Its path goes to "Trip
                                         ' (2).txt", while Trip.txt keeps the first path.
                                         Assert.Equal(New Object() {"Trip", "Trip (2)"}, Listed(program))
                                         Assert.Equal(trip, File.ReadAllText("C:\Westeros\Trip.txt"))
                                         Assert.Equal(otherTrip, File.ReadAllText("C:\Westeros\Trip (2).txt"))
                                         ' items.txt holds the listed names joined by vbNewLine,
                                         ' with no line break after the last one.
                                         Assert.Equal("Trip" & vbNewLine & "Trip (2)", File.ReadAllText("C:\hidebox\items\items.txt"))
                                     End Sub)
    End Sub

    <Fact>
    Sub MakingVisibleRemovesOnlyTheSelectedFolder()
        Dim folder = Session.NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "Trip"))
        Directory.CreateDirectory(Path.Combine(folder, "Trip2"))
        Session.FirstStart("secret", Sub(program)
                                         ' Button3 with nothing selected is refused in the same
                                         ' way as Button2 with no path.
                                         program.Click(Function() My.Forms.Form3.Button3)
                                         Assert.Equal("You must select a folder", program.Message())
                                         Hide(program, Path.Combine(folder, "Trip"))
                                         Hide(program, Path.Combine(folder, "Trip2"))
                                         ' The item is selected by its value, as the list holds
                                         ' plain names.
                                         program.Ui(Sub() My.Forms.Form3.ListBox1.SelectedItem = "Trip")
                                         program.Click(Function() My.Forms.Form3.Button3)
                                         Assert.Equal(New Object() {"Trip2"}, Listed(program))
                                         ' Only the selected name's path file is removed; Trip2
                                         ' stays listed.
                                         Assert.False(File.Exists("C:\Westeros\Trip.txt"))
                                     End Sub)
        Using program As New Session()
            program.LogIn("secret")
            program.WaitFor(Function() My.Forms.Form3.Visible)
            ' On the next start the list is restored from what was stored, so the removal was
            ' saved.
            Assert.Equal(New Object() {"Trip2"}, Listed(program))
            program.Ui(Sub() My.Forms.Form3.ListBox1.SelectedItem = "Trip2")
            program.Click(Function() My.Forms.Form3.Button3)
            Assert.Empty(Listed(program))
            Assert.False(File.Exists("C:\Westeros\Trip2.txt"))
            ' Removing the last item deletes items.txt rather than leaving it empty.
            Assert.False(File.Exists("C:\hidebox\items\items.txt"))
        End Using
    End Sub

    <Fact>
    Sub HiddenFoldersOutliveTheProgramAndBlockTheReset()
        Dim trip = Path.Combine(Session.NewFolder(), "Trip")
        Directory.CreateDirectory(trip)
        ' The folder is hidden during the first start, and the program ends with it still hidden.
        Session.FirstStart("secret", Sub(program) Hide(program, trip))
        Using program As New Session()
            program.UsePassword("secret", Function() My.Forms.Form1.Button3)
            ' A reset is refused while any folder stays hidden. The login window then still works,
            ' and the list is unchanged.
            Assert.Equal("You must make visible all the hidden folders before you reset the program", program.Message())
            program.LogIn("secret")
            program.WaitFor(Function() My.Forms.Form3.Visible)
            Assert.Equal(New Object() {"Trip"}, Listed(program))
        End Using
    End Sub
End Class
