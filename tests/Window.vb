''' <summary>
''' Drives one example window as a user would: finds its controls by name, clicks its buttons and
''' answers the dialogs and message boxes that a click opens, from a Timer.
''' </summary>
Public Class Window
    Implements IDisposable

    Public Const FIELD_WIDTH As Int32 = 50
    Public Const FIELD_HEIGHT As Int32 = 30

    Public ReadOnly Form As Form

    Public Sub New(ByVal windowType As Type)
        Form = CType(Activator.CreateInstance(windowType), Form)
        Form.Show()
    End Sub

    Public Function Find(Of T As Control)(ByVal name As String) As T
        Return CType(Form.Controls.Find(name, True)(0), T)
    End Function

    Public ReadOnly Property Table() As ABTools.UserControls.UserTable
        Get
            Return Find(Of ABTools.UserControls.UserTable)("ustExample")
        End Get
    End Property

    ''' <summary>
    ''' Clicks the button; each dialog it opens gets the next answer, then OK, each message box OK. Returns
    ''' the texts of the message boxes.
    ''' </summary>
    Public Function Click(ByVal button As String, ByVal ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim messages As New List(Of String)
        Dim queAnswers As New Queue(Of Action(Of Form))(answers)
        Dim answered As New HashSet(Of Form)

        Using tmrAnswer As New Timer With {.Interval = 50}
            AddHandler tmrAnswer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso answered.Add(f)).ToList()
                        Dim fldText As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If fldText IsNot Nothing Then
                            messages.Add(CStr(fldText.GetValue(dialog)))
                            Press(dialog, "OK")
                        ElseIf queAnswers.Count > 0 Then
                            queAnswers.Dequeue()(dialog)
                        Else
                            Press(dialog, "OK")
                        End If
                    Next
                End Sub
            tmrAnswer.Start()
            CObj(Find(Of Control)(button)).PerformClick()
        End Using
        Assert.Empty(queAnswers)
        Return messages
    End Function

    Public Sub Type(ByVal textBox As String, ByVal text As String)
        Find(Of TextBox)(textBox).Text = text
    End Sub

    ''' <summary>
    ''' Gives a value box its text, font and colours, as its dialogs would.
    ''' </summary>
    Public Sub Style(ByVal textBox As String, ByVal text As String, ByVal backcolor As Color, ByVal textcolor As Color)
        With Find(Of TextBox)(textBox)
            .Text = text
            .Font = New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold)
            .BackColor = backcolor
            .ForeColor = textcolor
        End With
    End Sub

    ''' <summary>
    ''' The colours that the table shows inside a cell, as drawn on screen.
    ''' </summary>
    Public Function Cell(ByVal column As Int32, ByVal row As Int32) As HashSet(Of Int32)
        Dim colours As New HashSet(Of Int32)

        Using bmpTable As Bitmap = Screen()
            For x As Int32 = 1 To FIELD_WIDTH - 1
                For y As Int32 = 1 To FIELD_HEIGHT - 1
                    colours.Add(bmpTable.GetPixel(column * FIELD_WIDTH + x, row * FIELD_HEIGHT + y).ToArgb())
                Next
            Next
        End Using
        Return colours
    End Function

    Public Function Screen() As Bitmap
        Dim bmpTable As New Bitmap(Table.Width, Table.Height)

        Table.DrawToBitmap(bmpTable, New Rectangle(Point.Empty, Table.Size))
        Return bmpTable
    End Function

    ''' <summary>
    ''' Adds columns and rows until the table has the given size.
    ''' </summary>
    Public Sub Grow(ByVal columns As Int32, ByVal rows As Int32)
        Do While Table.MaxColumn < columns - 1
            Click("cmdAddColumn")
        Loop
        Do While Table.MaxRow < rows - 1
            Click("cmdAddRow")
        Loop
    End Sub

    ''' <summary>
    ''' A member of the window that Controls doesn't hold, such as its PrintDocument.
    ''' </summary>
    Public Function Member(ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim fldMember As FieldInfo = Form.GetType().GetField(name, flags)

        If fldMember IsNot Nothing Then Return fldMember.GetValue(Form)
        Return Form.GetType().GetProperty(name, flags).GetValue(Form, Nothing)
    End Function

    Public Shared Sub Press(ByVal dialog As Control, ByVal text As String)
        All(Of Button)(dialog).First(Function(b) b.Text = text).PerformClick()
    End Sub

    Public Shared Iterator Function All(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then Yield CType(child, T)
            For Each grandchild As T In All(Of T)(child)
                Yield grandchild
            Next
        Next
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub
End Class
