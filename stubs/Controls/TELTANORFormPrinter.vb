' Stand-in for the maker's framework: TELTANORFormPrinter (older names QSSFormPrinter and
' TELTANORSystem.QSSNETBase.TELTANORFormPrinter), which prints a form as it stands on screen. There
' is no printer here: PrintForm saves a picture of the form to a PNG image file in the user's data
' folder.
' PrintForm is a module member, so the forms also call it unqualified.
' Also here: ControlOutput, where the controls of the stand-in put the files they write.
Imports System.Drawing.Imaging
Imports System.IO

Namespace TELTANORSystem.TELTANORNetBase

    Public Module TELTANORFormPrinter

        ''' <summary>
        ''' "Prints" the form: saves a picture of it as it stands on screen (its client area) to a
        ''' new PNG file named after it in the user's data folder; a form that is not shown is
        ''' drawn instead. The page options (fit to page, landscape) have no meaning for an image
        ''' file.
        ''' </summary>
        Public Sub PrintForm(ByVal form As Form, Optional ByVal fitToPage As Boolean = True, Optional ByVal landscape As Boolean = True)
            If form Is Nothing OrElse form.ClientSize.Width <= 0 OrElse form.ClientSize.Height <= 0 Then Return
            Dim file As String = ControlOutput.NewFileName(ControlOutput.ResolveFolder(Nothing), form.Name, ".png")
            Using bmp As New Bitmap(form.ClientSize.Width, form.ClientSize.Height)
                If form.Visible Then
                    ' The screen holds the form as the toolkit drew it, child controls included.
                    form.Invalidate(True)
                    UpdateAll(form)
                    Dim area As Rectangle = form.RectangleToScreen(form.ClientRectangle)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.CopyFromScreen(area.Location, Point.Empty, area.Size)
                    End Using
                Else
                    form.DrawToBitmap(bmp, New Rectangle(Point.Empty, form.ClientSize))
                End If
                bmp.Save(file, ImageFormat.Png)
            End Using
        End Sub

        ''' <summary>Paints what is waiting to be painted in the control and all its children.</summary>
        Private Sub UpdateAll(ByVal ctl As Control)
            ctl.Update()
            For Each child As Control In ctl.Controls
                UpdateAll(child)
            Next
        End Sub

    End Module

    ''' <summary>The folder and names of the files that the controls of the stand-in write.</summary>
    Friend NotInheritable Class ControlOutput

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The folder asked for (a Windows path is read with this system's separators), or the
        ''' user's data folder when none is given; it is created when missing.
        ''' </summary>
        Public Shared Function ResolveFolder(ByVal location As String) As String
            Dim folder As String
            If String.IsNullOrEmpty(location) OrElse location.Trim = "" Then
                folder = TELTANORGlobal.TELTANORPathDataQCCUser
            Else
                folder = location.Trim
                If Path.DirectorySeparatorChar <> "\"c Then folder = folder.Replace("\"c, Path.DirectorySeparatorChar)
            End If
            Directory.CreateDirectory(folder)
            Return folder
        End Function

        ''' <summary>A new file name in the folder: the base name with the time it is made.</summary>
        Public Shared Function NewFileName(ByVal folder As String, ByVal baseName As String, ByVal extension As String) As String
            Dim name As String = If(String.IsNullOrEmpty(baseName), "output", baseName)
            For Each c As Char In Path.GetInvalidFileNameChars()
                name = name.Replace(c, "_"c)
            Next
            Return Path.Combine(folder, name & "_" & Date.Now.ToString("yyyyMMdd_HHmmss_fff") & extension)
        End Function

    End Class

End Namespace

Namespace QSSSystem.QSSNetBase

    ''' <summary>The older name of TELTANORFormPrinter.</summary>
    Public NotInheritable Class QSSFormPrinter

        Private Sub New()
        End Sub

        Public Shared Sub PrintForm(ByVal form As Form, Optional ByVal fitToPage As Boolean = True, Optional ByVal landscape As Boolean = True)
            Global.TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(form, fitToPage, landscape)
        End Sub

    End Class

End Namespace

Namespace TELTANORSystem.QSSNETBase

    ''' <summary>TELTANORFormPrinter under the QSSNETBase namespace.</summary>
    Public NotInheritable Class TELTANORFormPrinter

        Private Sub New()
        End Sub

        Public Shared Sub PrintForm(ByVal form As Form, Optional ByVal fitToPage As Boolean = True, Optional ByVal landscape As Boolean = True)
            Global.TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(form, fitToPage, landscape)
        End Sub

    End Class

End Namespace
