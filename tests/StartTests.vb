Imports Microsoft.Win32

''' <summary>
''' Checks what the running program has read at start and how it shows JPEG files.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_LiestEinstellungenUndTypenliste()
        UI(Sub()
               Assert.NotNull(Registry.CurrentUser.OpenSubKey("Software\FastImageViewer"))
               Assert.True(File.Exists(UserAppDataFIVTypen))
               Assert.Contains(".jpg", TYP)
               ' ".JPG" in upper case still finds the Pixel prototype of ".jpg".
               Assert.Equal("Pixel", BestimmePrototyp(".JPG"))
               Assert.True(F.Protokoll.Visible)
               Assert.Contains(PROGNAME & " " & PROGVERSION, Log())
           End Sub)
    End Sub

    <Fact>
    Public Sub Jpeg_WirdGezeigtUndNachExifGedreht()
        UI(Sub()
               Öffnen(Bild(Path.Combine(Ordner(), "a.jpg"), 400, 300))
               ' BOri keeps the decoded image at full size: 400 wide for a 400 × 300 file.
               Assert.Equal(400, BOri.Width)
               Assert.True(F.Rahmen.PBX.Visible)
               Assert.NotNull(F.Rahmen.PBX.BackgroundImage)
               Öffnen(Path.Combine(Daten, "gedreht.jpg"))
               ' The stored test file must come out 20 wide and 40 high after the rotation its
               ' EXIF data asks for.
               Assert.Equal(20, BOri.Width)
               Assert.Equal(40, BOri.Height)
           End Sub)
    End Sub

End Class
