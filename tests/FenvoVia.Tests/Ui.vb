Imports System.Threading

''' <summary>
''' Runs test code on one thread that owns every form of the program, pumps its message loop as
''' the program's would, and answers the message boxes that the program shows.
''' </summary>
Module Ui
    Private ReadOnly Jobs As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private UiThread As Thread
    Private WithEvents BoxCloser As System.Windows.Forms.Timer

    ''' <summary>The texts of the message boxes shown since the last ClearMessages.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The print previews shown since the last ClearMessages; each is closed once seen.</summary>
    Public ReadOnly Previews As New List(Of PrintPreviewDialog)
    ''' <summary>How the next message boxes are answered; other dialogs (a folder browser) are answered OK.</summary>
    Public Answer As DialogResult = DialogResult.OK

    Sub Run(action As Action)
        SyncLock Jobs
            If UiThread Is Nothing Then
                Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                UiThread = New Thread(Sub()
                                          For Each job In Jobs.GetConsumingEnumerable()
                                              job()
                                          Next
                                      End Sub)
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.IsBackground = True
                UiThread.Start()
                Jobs.Add(Sub()
                             BoxCloser = New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                         End Sub)
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Jobs.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Pumps the message loop until the condition holds or the time is up.</summary>
    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 20) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        While DateTime.Now < deadline
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        End While
        Return condition()
    End Function

    Sub Pump(seconds As Double)
        WaitFor(Function() False, seconds)
    End Sub

    Private Sub BoxCloser_Tick(sender As Object, e As EventArgs) Handles BoxCloser.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                Messages.Add(CStr(text))
                f.DialogResult = Answer
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                f.DialogResult = DialogResult.OK
            ElseIf TypeOf f Is PrintPreviewDialog AndAlso f.Visible Then
                Previews.Add(CType(f, PrintPreviewDialog))
                f.Close()
            End If
        Next
    End Sub
End Module
