Option Strict On
Imports System.Drawing
Imports Aldenor.IO

''' <summary>
''' Builds a piping package picture by drawing scaled component images over a scaled background. Box
''' numbers choose each component's horizontal slot.
''' </summary>
Public Class PipingPackageImage

    ''' <summary>
    ''' These are pixel x offsets in the drawn picture. They are not multiplied by the width ratio,
    ''' so they stay fixed at every picture size. Every component is drawn at y = 0, so its vertical
    ''' placement comes from the component image itself.
    ''' </summary>
    Private Const Box1Position As Integer = 90
    Private Const Box2Position As Integer = 105
    Private Const Box3Position As Integer = 105
    Private Const Box4Position As Integer = 217


    'IN      String BasePicsPath, The file path to the base picture
    '        Integer Width, Overall width of the PP image (in pixels)
    '        Integer Height, Overall height of the PP image (in pixels)
    '        Boolean WithHoses,
    '        String ValveLocation, The valve location e.g. "B"
    '      List(PipingPackageComponent) listComponentBoxes
    Public Shared Function GetImage(strBasePicsPath As String, intWidth As Int32, intHeight As Integer, boolWithHoses As Boolean, strValveLocation As String,
                                    listComponentBoxes As List(Of PipingPackageComponent)) As Image
        ' The caller owns the returned bitmap and must dispose it.
        Dim picComponents As New Bitmap(intWidth, intHeight)
        Dim picDrawer As Graphics = Graphics.FromImage(picComponents)

        'add in the "Overall" background piping picture default size (w,h) = (500,360)
        Dim orgPicture As Image = Image.FromFile((strBasePicsPath & "PPBackground.png").Replace("\", "/"))
        ' The / operator yields a Double, so the ratio is not truncated. For example, a 500x360
        ' background drawn at 450x375 gives wRatio 0.9 and hRatio about 1.042.
        Dim wRatio As Double = intWidth * 1 / orgPicture.Width
        Dim hRatio As Double = intHeight * 1 / orgPicture.Height

        ' The background is drawn first so that components paint over it.
        Using bgImage As Image = ResizeImage(orgPicture, wRatio, hRatio)
            picDrawer.DrawImage(bgImage, New Point(0, 0))
        End Using
        ' Image.FromFile keeps the file locked until the image is disposed.
        orgPicture.Dispose()

        Dim lPosX As Integer = 0
        Dim lPosY As Integer = 0

        Dim intHoseAdjustment As Integer

        ' Hoses are drawn at their unshifted box position. Every other component is shifted right
        ' by 88 pixels with hoses, or 2 without.
        If (boolWithHoses) Then
            intHoseAdjustment = 88
        Else
            intHoseAdjustment = 2
        End If

        For Each oComponent In listComponentBoxes
            Dim ImageName As String = oComponent.GetComponentImageName(strValveLocation)
            ' A component with no image for this valve location is skipped, and its slot shows
            ' only background.
            If (ImageName = String.Empty) Then
                Continue For
            End If

            ' Box numbers outside 1 to 9 give x = 0.
            lPosX = GetXValue(oComponent.BoxNumber)
            If Not ((oComponent.ComponentType = PipingComponentTypes.Hose)) Then
                lPosX += intHoseAdjustment
            End If

            Dim fullPath As String = strBasePicsPath & ImageName
            Dim img As Image = BuildComponentImage(fullPath, wRatio, hRatio)

            ' A missing component file yields Nothing and the component is left out.
            If Not (img Is Nothing) Then
                picDrawer.DrawImage(img, New Point(lPosX, lPosY))
                img.Dispose()
            End If
        Next

        ' Only the Graphics is released here; the bitmap stays valid for the caller.
        picDrawer.Dispose()
        picDrawer = Nothing
        Return picComponents
    End Function

    ''' <summary>
    ''' Genereate a Bitmap object using a specific image
    ''' </summary>
    ''' <param name="fullPath">A String of the image to convert</param>
    ''' <returns>A bitmap image block of that image, or Nothing if the file does not exist</returns>
    ''' <remarks></remarks> 
    Private Shared Function BuildComponentImage(fullPath As String, ByRef dblWRatio As Double, ByRef dblHRatio As Double) As Bitmap
        ' Uses the same ratios as the background so components line up with it. Convert.ToInt32
        ' rounds to the nearest integer, with ties to even: 45.5 becomes 46 and 44.5 becomes 44.
        If (SwFile.FileExists(fullPath) = False) Then
            Return Nothing
        Else
            ' The pixels are copied into a new Bitmap so the source file can be released
            ' immediately.
            Dim newImage As Image = Image.FromFile(fullPath.Replace("\", "/"))
            Dim compImage As Drawing.Bitmap = New Drawing.Bitmap(newImage, Convert.ToInt32((newImage.Width * dblWRatio)), Convert.ToInt32((newImage.Height * dblHRatio)))
            newImage.Dispose()
            Return compImage
        End If
    End Function

    ''' <summary>
    ''' Returns a new bitmap. The source image is not disposed here.
    ''' </summary>
    Private Shared Function ResizeImage(img As Image, dblWRatio As Double, dblHRatio As Double) As Image
        Return New Bitmap(img, Convert.ToInt32((img.Width * dblWRatio)), Convert.ToInt32((img.Height * dblHRatio)))
    End Function

    ''' <summary>
    ''' Boxes 1 to 4 and 5 to 8 share the same four slots, and box 9 shares the slot of boxes 2, 3,
    ''' 6 and 7. Any other number returns 0, the function's default value.
    ''' </summary>
    Private Shared Function GetXValue(thisBoxNumber As Integer) As Integer
        Select Case thisBoxNumber
            Case 1, 5
                GetXValue = Box1Position
            Case 2, 6
                GetXValue = Box2Position
            Case 3, 7, 9
                GetXValue = Box3Position
            Case 4, 8
                GetXValue = Box4Position
        End Select
    End Function

    ''' <summary>
    ''' Generates an image for use by the web from the passed in parameters
    ''' </summary>
    ''' <param name="strPhysicalFolder">The folder where an image will be physically created</param>
    ''' <param name="strValveLocation">The location of the valve (T or B)</param>
    ''' <param name="strValveType">The name of the valve type</param>
    ''' <param name="boolWithExtensions">Set to true if valve includes extension nipples</param>
    ''' <param name="boolWithHose">Set to True if using hoses</param>
    ''' <returns>The short name of the file (name and type)</returns>
    ''' <remarks></remarks>
    Public Shared Function GetImageForWeb(strPhysicalFolder As String, boolWithHose As Boolean, strValveLocation As String, strValveType As String, boolWithExtensions As Boolean,
                                          strBox2 As String, boolBox2PtPort As Boolean,
                                          strBox4 As String, boolBox4PtPort As Boolean,
                                          strBox6 As String, boolBox6PtPort As Boolean,
                                          strBox7 As String, boolBox7PtPort As Boolean,
                                          strBox9 As String, boolBox9PtPort As Boolean) As String

        ' The folder holds both the source images and the cached output, and paths below are built
        ' by plain concatenation.
        strPhysicalFolder = SwFile.FileSpecWithTrailingSlash(strPhysicalFolder)     'make sure the folder has a trailing slash
        Dim box2ComponentType As PipingComponentTypes = GetPipingComponentType(strBox2)
        Dim box4ComponentType As PipingComponentTypes = GetPipingComponentType(strBox4)
        Dim box6ComponentType As PipingComponentTypes = GetPipingComponentType(strBox6)
        Dim box7ComponentType As PipingComponentTypes = GetPipingComponentType(strBox7)
        Dim box9ComponentType As PipingComponentTypes = GetPipingComponentType(strBox9)

        Dim filename As String = String.Empty
        Dim intValveLocC As Integer = 0
        ' Only the first character counts, so "T" and "Top" give the same file name. An empty
        ' location gives 0.
        If (strValveLocation <> String.Empty) Then
            intValveLocC = AscW(strValveLocation.Chars(0))
        End If

        'This is like having a plate ID assigned to an image.  We take the values of the
        'different pieces of the valve package and create a unique name identifier assigned to
        'the image.  This unique name reflects values used in constructing the image.  In order
        'to maintain length, each piece of the image is 'hashed' converting them to numeric values
        'and appended together.
        For Each val As Object In New Object() {boolWithHose, intValveLocC, boolWithExtensions, box2ComponentType, boolBox2PtPort, box4ComponentType, boolBox4PtPort, box6ComponentType, boolBox6PtPort, box7ComponentType, boolBox7PtPort, box9ComponentType}
            ' Boolean, Integer and enum hash codes are their values (True = 1, False = 0), so
            ' names repeat across runs. For example, with hoses, location "B" and no extensions,
            ' the name starts "1_66_0_". Reordering or adding values changes every name and leaves
            ' earlier cached files unused.
            filename &= HashCodeAsString(val)
        Next

        ' This value also gets a trailing "_", which separates it from the valve type text.
        filename &= HashCodeAsString(boolBox9PtPort)
        ' The valve type is appended as raw text, not hashed.
        filename &= strValveType & ".jpg"

        Dim imagePath As String = strPhysicalFolder & filename
        ' An existing file is returned as is. Changed component images do not show until the
        ' cached file is removed.
        If (SwFile.FileExists(imagePath)) Then
            Return filename 'image already exists, just return the file name
        End If

        ' The web picture size is fixed and independent of the background file's own size.
        Dim width As Int32 = 450
        Dim height As Int32 = 375

        Dim imgPackage As New Bitmap(width, height)
        Dim picBP As Graphics = Graphics.FromImage(imgPackage)

        'add in the "Overall" background piping picture default size (w,h) = (500,360)
        Dim orgPicture As Image = Image.FromFile((strPhysicalFolder & "PPBackground.png").Replace("\", "/"))
        Dim wRatio As Double = width * 1 / orgPicture.Width
        Dim hRatio As Double = height * 1 / orgPicture.Height

        Using bgImage As Image = ResizeImage(orgPicture, wRatio, hRatio)
            picBP.DrawImage(bgImage, New Point(0, 0))
        End Using
        orgPicture.Dispose()

        'add component piping images
        Dim intHoseAdj As Integer
        If (boolWithHose) Then intHoseAdj = 88 Else intHoseAdj = 2

        ' Where images overlap, later draws paint over earlier ones. Hoses are drawn last, on top.
        AddComponentImage(picBP, strPhysicalFolder, wRatio, hRatio, intHoseAdj, strValveLocation, strValveType, box2ComponentType, 2, boolBox2PtPort, boolWithExtensions)
        AddComponentImage(picBP, strPhysicalFolder, wRatio, hRatio, intHoseAdj, strValveLocation, strValveType, box4ComponentType, 4, boolBox4PtPort, boolWithExtensions)
        AddComponentImage(picBP, strPhysicalFolder, wRatio, hRatio, intHoseAdj, strValveLocation, strValveType, box6ComponentType, 6, boolBox6PtPort, boolWithExtensions)
        AddComponentImage(picBP, strPhysicalFolder, wRatio, hRatio, intHoseAdj, strValveLocation, strValveType, box7ComponentType, 7, boolBox7PtPort, boolWithExtensions)
        AddComponentImage(picBP, strPhysicalFolder, wRatio, hRatio, intHoseAdj, strValveLocation, strValveType, box9ComponentType, 9, boolBox9PtPort, boolWithExtensions)

        ' Hoses only go in boxes 1 and 5, never with a PT port or extensions, and they are not
        ' shifted.
        If (boolWithHose) Then
            AddComponentImage(picBP, strPhysicalFolder, wRatio, hRatio, intHoseAdj, strValveLocation, strValveType, PipingComponentTypes.Hose, 1, False, False)
            AddComponentImage(picBP, strPhysicalFolder, wRatio, hRatio, intHoseAdj, strValveLocation, strValveType, PipingComponentTypes.Hose, 5, False, False)
        End If

        'save the image as a jpg file
        picBP.Dispose()

        Try
            imgPackage.Save(imagePath, Drawing.Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
            Throw
        Finally
            imgPackage.Dispose()
        End Try

        Return filename     'return the "name" of the file (name and extension)
    End Function

    ''' <summary>
    ''' Applies the same placement rules as GetImage, but looks up the image name from explicit
    ''' values instead of a component object.
    ''' </summary>
    Private Shared Sub AddComponentImage(g As Graphics, strBasePicsPath As String, dblWRatio As Double, dblHRatio As Double,
                                         intHoseAdjustment As Integer, strValveLocation As String, strValveType As String, intComponentType As PipingComponentTypes,
                                         intBoxNumber As Integer, boolPtPort As Boolean, boolExtensions As Boolean)

        Dim imageName As String = PipingPackageComponent.GetComponentImageName(strValveLocation, strValveType, intComponentType, intBoxNumber, boolPtPort, boolExtensions)
        If (imageName = String.Empty) Then
            Return
        End If

        Dim lPosX As Integer = GetXValue(intBoxNumber)
        If Not ((intComponentType = PipingComponentTypes.Hose)) Then
            lPosX += intHoseAdjustment
        End If

        Dim fullPath As String = strBasePicsPath & imageName
        Dim img As Image = BuildComponentImage(fullPath, dblWRatio, dblHRatio)

        If Not (img Is Nothing) Then
            g.DrawImage(img, New Point(lPosX, 0))
            img.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Take the text of a side A or B component and convert into the enumerated values used elsewhere in the module
    ''' </summary>
    ''' <param name="strComponent">The piece of the piping package (none, vent, test port, strainer, gauge etc)</param>
    ''' <returns>The enumerated description of the component to be added</returns>
    ''' <remarks></remarks>
    Private Shared Function GetPipingComponentType(strComponent As String) As PipingComponentTypes
        ' Unknown is passed as the fallback for text that does not parse.
        Return SwEnum.Parse(Of PipingComponentTypes)(strComponent, PipingComponentTypes.Unknown, False)

    End Function

    ''' <summary>
    ''' Convert passed value to string and append '_' to be used in a long string value
    ''' </summary>
    ''' <param name="obj">Any object</param>
    ''' <param name="boolLast">Set to True to send back the value without special character appended to the end.
    ''' NOTE: This is just so the last value does not have the special character appended to the end of the string</param>
    ''' <returns>The hash code of the value as a string</returns>
    ''' <remarks></remarks>
    Private Shared Function HashCodeAsString(obj As Object, Optional boolLast As Boolean = False) As String

        'convert object to its hash code as a string
        Dim ret As String = obj.GetHashCode.ToString
        ' Every caller here leaves boolLast at False, so every piece ends with "_". All values
        ' passed in are value types, so obj is never Nothing.
        If (boolLast = False) Then
            ret &= "_"
        End If
        Return ret

    End Function

End Class
