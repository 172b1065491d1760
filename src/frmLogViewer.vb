Imports Microsoft.VisualBasic.FileIO

Public Class frmLogViewer
    Private filename As String = Application.StartupPath & "\Log.txt"

    Private Sub LoadLogFile()

        ' The whole three-character string is the delimiter, so a log line "date time | ip" splits
        ' into exactly two fields; UpdateLog writes lines in this same form.
        Dim sep As String = " | " 'seperator

        'check if logging is enabled
        If My.Settings.logvar Then

            Dim x As Integer

            filename = Application.StartupPath & "\Log.txt"
            Dim currentRecord As String()
            Dim subItem As ListViewItem.ListViewSubItem
            Dim NewItem As ListViewItem
            Dim lvl As New List(Of ListViewItem)

            'check if file exists, if not, create
            If My.Computer.FileSystem.FileExists(filename) Then

                ' Rows are numbered from 1 in file order, so the oldest line gets 1.
                x = 1
                Try
                    ' The loop, the reversal and the AddRange all sit inside the Try, so any read
                    ' error shows its message and leaves the list empty instead of partly filled.
                    Using filereader As New TextFieldParser(filename)


                        Dim i As Integer
                        filereader.SetDelimiters(sep) 'delim

                        ' Loop through rows in the file until the end of data
                        While Not filereader.EndOfData
                            'Code to split and add fields to listview
                            currentRecord = filereader.ReadFields()

                            'parenting items
                            NewItem = New ListViewItem
                            NewItem.Text = x

                            'add subitems
                            For i = 0 To 1
                                subItem = New ListViewItem.ListViewSubItem
                                subItem.Text = currentRecord(i)
                                'add the sub item to the item!
                                NewItem.SubItems.Add(subItem)
                            Next
                            'Add to list
                            lvl.Add(NewItem)
                            x += 1
                        End While
                    End Using
                    ' Reversing puts the newest entry first; a three-line file shows numbers 3, 2,
                    ' 1 from top to bottom.
                    lvl.Reverse()
                    'now insert into listview
                    LV1.Items.AddRange(lvl.ToArray())

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                End Try

            Else
                'create a new file
                My.Computer.FileSystem.WriteAllText(filename, String.Empty, False)
            End If

        End If

    End Sub

    Private Sub clearbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearbtn.Click

        ' The Integer count converts to Boolean, so any nonzero count counts as True.
        If LV1.Items.Count Then
            If MessageBox.Show("Do you really want to clear the logs?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                LV1.Items.Clear()
                ' Overwriting with an empty string keeps the file but removes every entry.
                My.Computer.FileSystem.WriteAllText(filename, "", False)

            End If
        End If


    End Sub

    Private Sub copybtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copybtn.Click
        Dim item As ListViewItem


        If LV1.SelectedItems.Count > 0 Then
            item = LV1.SelectedItems(0)

            ' Produces "number | date time | address", for example "2 | <date> <time> |
            ' <address>".
            My.Computer.Clipboard.SetText(item.SubItems(0).Text & _
            " | " & item.SubItems(1).Text & " | " & item.SubItems(2).Text)

            item = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Always appends to the file, whatever the logging setting is. The new number is the current
    ''' item count plus one, so after three loaded entries it is 4, matching the file's line count.
    ''' </summary>
    Sub UpdateLog(ByVal ip As String)

        Try
            Dim item As New ListViewItem
            'get time
            Dim dt, tt As String

            dt = Now.ToShortDateString
            tt = Now.ToLongTimeString

            'Set the values
            item.Text = LV1.Items.Count + 1
            item.SubItems.AddRange(New String() {dt & " " & tt, ip})

            'Add to listview, on top as the newest
            LV1.Items.Insert(0, item)

            'add to file
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Log.txt", dt & " " & _
            tt & " | " & ip & vbCrLf, True)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    Private Sub frmLogViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'select the first item
        If LV1.Items.Count > 0 Then
            ' Selecting the top (newest) row lets Copy, which is also the AcceptButton, act as
            ' soon as the window opens.
            LV1.Items(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' LoadLogFile must follow InitializeComponent, because it fills LV1, which is created there.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadLogFile()

    End Sub
End Class
