Imports System.Runtime.InteropServices

Public NotInheritable Class AboutBox

    ''' <summary>
    ''' Field order must stay left, right, top, bottom to match the native MARGINS layout that
    ''' DwmExtendFrameIntoClientArea reads; the constructor's parameter order is only for callers.
    ''' </summary>
    Public Structure MARGINS
        ' Distance of each border construction to set '
        ' Extend the DWM frame Imports dwmapi.dll '
        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            cxLeftWidth = left
            cyTopHeight = top
            cxRightWidth = right
            cyBottomHeight = bottom
        End Sub
        Public cxLeftWidth As Integer
        Public cxRightWidth As Integer
        Public cyTopHeight As Integer
        Public cyBottomHeight As Integer
    End Structure
    Private mouse_offset As Point

    ' ======================================================
    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim String_ApplicationTitle As String
        Dim resources As New System.Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        '' Background Indicates translucent area
        ' A margin of -1 extends the glass frame over the whole client area, so the black fill in
        ' OnPaint shows as glass while composition is on.
        AboutBox.DwmExtendFrameIntoClientArea(Handle, New MARGINS(-1, 0, 0, 0))
        Invalidate()

        '' Change window title

        ' Set the title of the form.
        If My.Application.Info.Title <> "" Then
            String_ApplicationTitle = My.Application.Info.Title
        Else
            ' An empty Title falls back to the assembly name without its extension.
            String_ApplicationTitle = _
                System.IO.Path.GetFileNameWithoutExtension( _
                My.Application.Info.AssemblyName)
        End If
        ' With "About" as the resource value and "Notepad" as the title, the caption reads "About
        ' Notepad".
        Me.Text = String.Format(resources.GetString("strAbout") + Space(1) + "{0}", String_ApplicationTitle)
    End Sub
    <DllImport("dwmapi.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Shared Sub DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef pMargins As MARGINS)
    End Sub
    '' The DWM incorporates with the client area.
    <DllImport("dwmapi.dll", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Shared Function DwmIsCompositionEnabled() As Boolean
    End Function
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim resources As New System.Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)
        '' Strictly use HQ graphics
        e.Graphics.FillRectangle(System.Drawing.Brushes.Black, Me.ClientRectangle)

        'Draw text
        Dim gr As System.Drawing.Graphics
        gr = Me.CreateGraphics()
        Dim myPath As New Drawing.Drawing2D.GraphicsPath

        '' Set up brush and pen
        Dim solidBrush As Drawing.SolidBrush
        solidBrush = New Drawing.SolidBrush(Color.White)

        ' Each double line break leaves a blank line between items. The size 12 is in pixels, not
        ' points, and the text starts 10 pixels in from the top left.
        myPath.AddString(My.Application.Info.ProductName + vbCrLf + vbCrLf + _
                         String.Format("Version {0}", My.Application.Info.Version.ToString) + vbCrLf + vbCrLf + My.Application.Info.Copyright + _
                         vbCrLf + vbCrLf + _
                         "http://www.homepage.example" + vbCrLf + vbCrLf + _
                         resources.GetString("strAboutBox"), _
                         New System.Drawing.FontFamily("Segoe UI"), _
                         System.Drawing.FontStyle.Regular, _
                         12, _
                         New System.Drawing.Point(10, 10), _
                         System.Drawing.StringFormat.GenericDefault)

        '' Text
        gr.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        gr.FillPath(solidBrush, myPath)
        solidBrush.Dispose()
        myPath.Dispose()
        gr.Dispose()


        'Tell the parent to paint itself.
        MyBase.OnPaint(e)

    End Sub
    ''' <summary>
    ''' Stores the negated click point, taken from the window's outer corner (past the border and
    ''' title bar), so that adding it to the cursor's screen position keeps the grabbed spot under
    ''' the cursor. A click at (30, 20) in a client area 8 and 30 pixels in from the outer corner,
    ''' with the cursor later at (500, 300), puts the form at (462, 250).
    ''' </summary>
    Private Sub AboutBox_MouseDown( _
        ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles MyBase.MouseDown
        ' Save the offset from the form's upper left corner.
        Dim client As Point = PointToScreen(Point.Empty)
        mouse_offset = New Point(Left - client.X - e.X, Top - client.Y - e.Y)
    End Sub
    ''' <summary>
    ''' Only a left-button drag moves the window.
    ''' </summary>
    Private Sub AboutBox_MouseMove( _
     ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles MyBase.MouseMove
        ' If the left mouse button is down, move.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Move the window to the mouse's new location.
            Dim mouse_pos As Point = Control.MousePosition
            mouse_pos.Offset(mouse_offset.X, mouse_offset.Y)
            Me.Location = mouse_pos
        End If
    End Sub
End Class
