''' <summary>
''' What the tests share. Each test runs in a new working folder, on the default instances of the
''' program, and ends with every open form closed, so that the next test gets new ones.
''' </summary>
Public MustInherit Class Gamen
    Implements IDisposable

    Private ReadOnly moto As String = Environment.CurrentDirectory

    Protected Sub New()
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.IsDisposed Then f.Close()
        Next
        Dim tmp = Environment.CurrentDirectory
        Environment.CurrentDirectory = moto
        Directory.Delete(tmp, True)
    End Sub

    ''' <summary>
    ''' Shows the default instance of Form15 or Form35.
    ''' </summary>
    Protected Shared Function Hiraku(name As String) As Form
        Dim f As Form = If(name = "Form15", CType(Form15, Form), Form35)
        f.Show()
        Return f
    End Function

    Protected Shared Function Waku(f As Form, n As Integer) As ComboBox
        Return f.Controls("ComboBox" & n)
    End Function

    Protected Shared Function Waku30(f As Form) As String()
        Return Enumerable.Range(1, 30).Select(Function(n) Waku(f, n).Text).ToArray()
    End Function

    ''' <summary>
    ''' Clicks ButtonN of f and returns the texts of the message boxes that the click shows.
    ''' </summary>
    Protected Shared Function Osu(f As Form, n As Integer) As List(Of String)
        Return Messages(Sub() CType(f.Controls("Button" & n), Button).PerformClick())
    End Function

    Protected Shared Function Sheet(title As String) As Form
        Return Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = title)
    End Function

    ''' <summary>
    ''' Runs act, closes each message box that it shows and returns their texts.
    ''' </summary>
    Protected Shared Function Messages(act As Action) As List(Of String)
        Dim shown As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       Dim m = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       If m IsNot Nothing Then shown.Add(m.GetValue(f)) : f.Close()
                                   Next
                               End Sub
            t.Start()
            act()
        End Using
        Return shown
    End Function

    ''' <summary>
    ''' The dark pixels inside r of an image whose Pixels are b.
    ''' </summary>
    Protected Shared Function Sumi(b As Byte(), width As Integer, r As Rectangle) As Integer
        Dim n As Integer
        For y = r.Top To r.Bottom - 1
            For x = r.Left To r.Right - 1
                If b((y * width + x) * 4) < 128 Then n += 1
            Next
        Next
        Return n
    End Function

    Protected Shared Function Pixels(img As Bitmap) As Byte()
        Dim d = img.LockBits(New Rectangle(Point.Empty, img.Size), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim b(d.Stride * d.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(d.Scan0, b, 0, b.Length)
        img.UnlockBits(d)
        Return b
    End Function

End Class
