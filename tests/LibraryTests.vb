Imports Lacrosse_Scoreboard_Pro.GALRARIX.Common
Imports Lacrosse_Scoreboard_Pro.GALRARIX.LED
Imports Lacrosse_Scoreboard_Pro.GALRARIX.Options
Imports Microsoft.VisualBasic.PowerPacks

''' <summary>
''' The rules of the GALRARIX library: the ranges the displays keep to, the stretch, the font fit
''' and the saved window place.
''' </summary>
Public Class LibraryTests

    <Fact>
    Public Sub LEDNumber_TakesNoValuePastItsRange()
        Dim oLED As New LEDNumber With {.MaxValue = 99}
        oLED.Value = 42
        oLED.Value = 100
        oLED.Value = -1
        Assert.Equal("42", oLED.Text)
        oLED.Text = ""
        Assert.Equal(0L, oLED.Value)
    End Sub

    <Fact>
    Public Sub Times_PastTheMaximumAreNotTaken()
        Dim oLED As New LEDTime With {.Parts = {9, 99}}
        oLED.Time = New TimeSpan(0, 9, 59)
        oLED.Time = New TimeSpan(0, 10, 0)
        Assert.Equal("9:59", oLED.Text)
        ' Seconds are cut, not rounded.
        oLED.Time = TimeSpan.FromSeconds(65.9)
        Assert.Equal("1:05", oLED.Text)
        Assert.Equal(New TimeSpan(0, 1, 5), oLED.Time)

        ' Set up in the designer's order: MaxSeconds before SecondsDecimals.
        Dim oPeriod As New TimeSelect With {.MaxHours = 0, .MaxMinutes = 99, .MaxSeconds = 59.9D, .SecondsDecimals = 1}
        Dim oLongest As New TimeSpan(0, 0, 99, 59, 900)
        oPeriod.Time = oLongest
        oPeriod.Time = New TimeSpan(0, 100, 0)
        Assert.Equal(oLongest, oPeriod.Time)

        Dim oPenalty As New TimeSelect With {.MaxHours = 0, .MaxMinutes = 9, .MaxSeconds = 59}
        oPenalty.Time = New TimeSpan(0, 0, 9, 59, 500)
        oPenalty.Time = New TimeSpan(0, 10, 0)
        Assert.Equal(New TimeSpan(0, 9, 59), oPenalty.Time)
    End Sub

    <Fact>
    Public Sub Stretch_ScalesBoundsFontsAndShapesWithTheForm()
        Using oForm As New Form With {.ClientSize = New Size(200, 100)}
            Dim oLabel As New Label With {.Bounds = New Rectangle(10, 20, 50, 30), .Font = New Font(FontFamily.GenericSansSerif, 10)}
            Dim oShape As New RectangleShape With {.Location = New Point(4, 6), .Size = New Size(40, 20), .BorderWidth = 3}
            Dim oShapes As New ShapeContainer With {.Size = oForm.ClientSize}
            oShapes.Shapes.AddRange({oShape})
            oForm.Controls.AddRange({oLabel, oShapes})
            Dim oStretch As New Stretch(oForm, Nothing)
            oStretch.RecordProps()

            oForm.ClientSize = New Size(400, 200)
            oStretch.StretchProps(Nothing)
            Assert.Equal(New Rectangle(20, 40, 100, 60), oLabel.Bounds)
            Assert.Equal(20.0F, oLabel.Font.Size)
            Assert.Equal(New Rectangle(8, 12, 80, 40), New Rectangle(oShape.Location, oShape.Size))
            Assert.Equal(6, oShape.BorderWidth)

            ' Unequal ratios: the font follows the smaller one.
            oStretch.StretchProps(New Size(600, 200))
            Assert.Equal(New Rectangle(30, 40, 150, 60), oLabel.Bounds)
            Assert.Equal(20.0F, oLabel.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub TextAutoSize_FitsTheTextsToTheLabels()
        Dim oHome As New Label With {.Size = New Size(150, 30), .Text = "Home"}
        Dim oVisitor As New Label With {.Size = New Size(150, 30), .Text = "The Visiting Team"}
        Dim oGroup As New TextAutoSize(False, oHome, oVisitor)
        ' One size for the group: the largest at which the longest text still fits.
        Assert.Equal(oHome.Font.Size, oVisitor.Font.Size)
        Assert.True(Fits(oHome, 0) AndAlso Fits(oVisitor, 0))
        Assert.False(Fits(oVisitor, 1))

        ' A new text is fitted at once: without the long name the group grows.
        Dim sGroup As Single = oHome.Font.Size
        oVisitor.Text = "Away"
        Assert.True(oHome.Font.Size > sGroup AndAlso oVisitor.Font.Size = oHome.Font.Size AndAlso Fits(oVisitor, 0))

        ' Each its own: the short text gets the larger font.
        Dim oShort As New Label With {.Size = New Size(150, 30), .Text = "Home"}
        Dim oLong As New Label With {.Size = New Size(150, 30), .Text = "The Visiting Team"}
        Dim oEach As New TextAutoSize(True, oShort, oLong)
        Assert.True(oShort.Font.Size > oLong.Font.Size AndAlso Fits(oShort, 0) AndAlso Fits(oLong, 0))
    End Sub

    ''' <summary>
    ''' Whether the label's text fits it in its font grown by sExtra points.
    ''' </summary>
    Private Shared Function Fits(ByVal oLabel As Label, ByVal sExtra As Single) As Boolean
        Using oFont As New Font(oLabel.Font.FontFamily, oLabel.Font.Size + sExtra, oLabel.Font.Style)
            Dim oText As Size = TextRenderer.MeasureText(oLabel.Text, oFont)
            Return oText.Width <= oLabel.ClientSize.Width AndAlso oText.Height <= oLabel.ClientSize.Height
        End Using
    End Function

    <Fact>
    Public Sub WindowState_LoadRestoresTheSavedPlaceAndSize()
        Dim sProduct As String = "LibraryTests " & Guid.NewGuid.ToString
        Dim oPlace As New Rectangle(30, 40, 500, 300)
        Using oForm As New Form With {.StartPosition = FormStartPosition.Manual, .Bounds = oPlace}
            Dim oState As New WindowState(sProduct, "Test", oForm)
            ' Nothing saved yet: the form is left as it is.
            oState.Load()
            Assert.Equal(oPlace, oForm.Bounds)

            ' Saved while full screen, the place kept is the window's own.
            oState.FlipFullScreen()
            oState.Save()
            oState.FlipFullScreen()
            oForm.Bounds = New Rectangle(0, 0, 320, 240)
            oState.Load()
            Assert.Equal(oPlace, oForm.Bounds)
        End Using
        DeleteSetting(sProduct)
    End Sub

End Class
