' Stops a second copy of the program from starting. Before the main form is created, Win32
' EnumWindows passes top-level windows to FillActiveProcessList, which stores each title and sets
' RMOpened when a title contains either diary name. OnCreateMainForm runs this search, then either
' exits after an error box or shows CheckIn under the title the search looks for.
Imports System.Text
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
    Partial Class MyApplication

        Public Delegate Function EnumWindowsCallback(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean

        Private RMOpened As Boolean
        ''' <summary>
        ''' Holds the title of each window seen; Search_Open_State clears it before each
        ''' enumeration.
        ''' </summary>
        Private ProcessList As New ListView

        Public Declare Function EnumWindows Lib "user32.dll" (ByVal callback As EnumWindowsCallback, ByVal lParam As Integer) As Integer

        Public Declare Sub GetWindowText Lib "user32.dll" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer)

        Public Sub Search_Open_State()
            ProcessList.Items.Clear()

            EnumWindows(AddressOf FillActiveProcessList, 0)
        End Sub

        Public Function FillActiveProcessList(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
            Dim WindowText As New StringBuilder(255)

            GetWindowText(hWnd, WindowText, 255)
            ProcessList.Items.Add(WindowText.ToString) 'Add process to the list.
            ' On a match the function returns its default False, which makes EnumWindows stop
            ' early; returning True moves on to the next window.
            If InStr(WindowText.ToString, "Register Digital Diary") Or InStr(WindowText.ToString, "Northwind Digital Diary") Then

                RMOpened = True
            Else
                FillActiveProcessList = True
            End If


            'You must use An instance of the listview named ProcessList or nothing will happen.
        End Function

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Search_Open_State()
            If RMOpened = True Then
                MsgBox("Program is already opened.", MsgBoxStyle.Critical, "Error")
                End
            End If
            Me.MainForm = My.Forms.CheckIn
            ' Giving the form this title is what lets a later launch's search find this window.
            My.Forms.CheckIn.Text = "Register Digital Diary"
        End Sub
    End Class
End Namespace
