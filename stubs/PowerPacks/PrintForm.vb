' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm: the members Tovabbi_Statisztika uses; the printout is a PNG image of the form.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>
        ''' Captures the form's client area and writes the page to PrintFileName, or else to
        ''' DocumentName &amp; ".png" in the Documents folder (a printer is a device).
        ''' </summary>
        Public Sub Print()
            If Form Is Nothing Then Throw New InvalidOperationException("PrintForm.Form is not set.")
            Dim target As String = PrintFileName
            If String.IsNullOrEmpty(target) Then
                target = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), DocumentName & ".png")
            End If
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(target)))
            Using page As New Bitmap(Math.Max(1, Form.ClientSize.Width), Math.Max(1, Form.ClientSize.Height))
                Using g As Graphics = Graphics.FromImage(page)
                    Capture(Form, g)
                End Using
                page.Save(target, ImageFormat.Png)
            End Using
        End Sub

        ''' <summary>
        ''' Draws a control where it lies on the form, then its children back to front
        ''' (DrawToBitmap paints the one control only).
        ''' </summary>
        Private Sub Capture(ByVal c As Control, ByVal g As Graphics)
            If c.ClientSize.Width > 0 AndAlso c.ClientSize.Height > 0 Then
                Using bmp As New Bitmap(c.ClientSize.Width, c.ClientSize.Height)
                    c.DrawToBitmap(bmp, New Rectangle(Point.Empty, c.ClientSize))
                    g.DrawImage(bmp, Form.PointToClient(c.PointToScreen(Point.Empty)))
                End Using
            End If
            ' Mono keeps a control's own parts (a ListView's item area, scroll bars) out of Controls;
            ' its GetAllControls lists them too.
            Dim all As MethodInfo = c.Controls.GetType().GetMethod("GetAllControls", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            Dim children() As Control = If(all IsNot Nothing, CType(all.Invoke(c.Controls, Nothing), Control()), c.Controls.Cast(Of Control)().ToArray())
            For i As Integer = children.Length - 1 To 0 Step -1
                If children(i).Visible Then Capture(children(i), g)
            Next
        End Sub
    End Class

End Namespace
