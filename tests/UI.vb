Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports PelraRen

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would. A MsgBox is modal, so a timer answers each one as
''' the user's OK would, and keeps its text.
''' </summary>
Module UI
    Friend Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Makes the main form as My.Application makes it, shows it, runs the steps on it and closes
    ''' it. Returns the text of each MsgBox shown meanwhile.
    ''' </summary>
    Function WithMainForm(ByVal steps As Action(Of frmMain), Optional ByVal beforeShow As Action(Of frmMain) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim app As New My.MyApplication
        GetType(My.MyApplication).GetMethod("OnCreateMainForm", Flags).Invoke(app, Nothing)
        Dim form As frmMain = CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", Flags).GetValue(app), frmMain)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub() CloseMessageBoxes(texts)
            timer.Start()
            Try
                If beforeShow IsNot Nothing Then beforeShow(form)
                form.Show()
                Application.DoEvents()
                steps(form)
            Finally
                form.Close()
            End Try
        End Using
        Return texts
    End Function

    Private Sub CloseMessageBoxes(ByVal texts As List(Of String))
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim text As FieldInfo = box.GetType().GetField("msgbox_text", Flags)
            If text IsNot Nothing Then
                texts.Add(CStr(text.GetValue(box)))
                box.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Raises a control's event as the user's action would, for those that have no PerformClick.
    ''' </summary>
    Sub Raise(ByVal control As Control, ByVal onEvent As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(onEvent, Flags).Invoke(control, {e})
    End Sub

    Function Rows(ByVal form As frmMain) As String()
        Return form.lstItems.Items.Cast(Of ListViewItem)().Select(Function(item) String.Join(" | ", item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(form.lstItems.Columns.Count).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>
    ''' QuoteWerks runs with the document file that holds these header lines, or with none open
    ''' when lines is Nothing.
    ''' </summary>
    Sub RunQuoteWerks(ByVal ParamArray lines() As String)
        Dim document As String = IO.Path.GetTempFileName()
        If lines Is Nothing Then
            IO.File.Delete(document)
        Else
            IO.File.WriteAllLines(document, lines)
        End If
        Environment.SetEnvironmentVariable("QUOTEWERKS_DOCUMENT", document)
    End Sub

    Sub CloseQuoteWerks()
        Environment.SetEnvironmentVariable("QUOTEWERKS_DOCUMENT", Nothing)
    End Sub
End Module
