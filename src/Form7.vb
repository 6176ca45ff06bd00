' Runs a dialog that creates, renames or duplicates a named content entry. Entries are stored in
' the DDContents and DDPro tables through OleDb and shown as nodes in Form1.ConList, with an
' optional icon picked from the List Icons folder under DPath. On load, LView1 lists the folder's
' files: GetFileIcons adds the items, GetUniqueFileTypes fills the shared FileTypes array with one
' entry per extension (and per file for .exe, .ico and .lnk), one shell icon per entry goes into
' an ImageList, and ShowAllIcons points each item at its entry's image. ShellIcon and ShellIcon2
' turn shell icons into bitmaps, keeping alpha on 32-bit displays through FixAlphaBitmap, and the
' form's caption decides which mode Command1_Click runs.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Friend Class Form7
    Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As Form7
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Returns one shared form, creating a new one on first use or once the previous one was
	''' disposed; m_InitializingDefInstance is True only while that constructor runs. Setting the
	''' property replaces the shared reference without closing the old form.
	''' </summary>
	Public Shared Property DefInstance() As Form7
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Form7
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Form7)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
    ''' <summary>
    ''' The values 1 and 2 pick the shell's large or small icon; every method that takes an IconSize
    ''' tests both values explicitly.
    ''' </summary>
    Public Enum IconSize
        Large = 1
        Small = 2
    End Enum
    Private Enum ItemType
        Directory = 1
        File = 2
    End Enum
    ''' <summary>
    ''' Mirrors the Win32 ICONINFO layout filled by GetIconInfo; hbmColor is the colour bitmap that
    ''' ShellIcon and ShellIcon2 read to keep per-pixel alpha.
    ''' </summary>
    Private Structure ICONINFO
        Dim fIcon As Boolean
        Dim xHotspot As Integer
        Dim yHotspot As Integer
        Dim hbmMask As IntPtr
        Dim hbmColor As IntPtr
    End Structure
    ''' <summary>
    ''' Both declarations map to the same ExtractIconEx entry point; putting the array on the large
    ''' or the small parameter and passing IntPtr.Zero for the other makes one call fetch just one
    ''' size.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="ExtractIconEx", CallingConvention:=CallingConvention.Winapi)> _
    Private Shared Function ExtractSmallIconEx(ByVal lpszFile As String, ByVal nIconIndex As Integer, ByVal phiconLarge As IntPtr, ByVal phiconSmall() As IntPtr, ByVal nIcons As Integer) As Boolean
    End Function
    <DllImport("shell32.dll", EntryPoint:="ExtractIconEx", CallingConvention:=CallingConvention.Winapi)> _
    Private Shared Function ExtractLargeIconEx(ByVal lpszFile As String, ByVal nIconIndex As Integer, ByVal phiconLarge() As IntPtr, ByVal phiconSmall As IntPtr, ByVal nIcons As Integer) As Boolean
    End Function
    <DllImport("user32", EntryPoint:="DestroyIcon", CallingConvention:=CallingConvention.Winapi)> _
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function
    <DllImport("user32", EntryPoint:="GetIconInfo", CallingConvention:=CallingConvention.Winapi)> _
    Private Shared Function GetIconInfo(ByVal hIcon As IntPtr, ByRef piconinfo As ICONINFO) As Boolean
    End Function
    <DllImport("Gdi32", EntryPoint:="GetDeviceCaps", CallingConvention:=CallingConvention.Winapi)> _
    Public Shared Function GetDeviceCaps(ByVal hDC As IntPtr, ByVal nIndex As Integer) As Integer
    End Function
    <DllImport("Gdi32", EntryPoint:="CreateDC", CharSet:=CharSet.Auto, CallingConvention:=CallingConvention.Winapi)> _
    Private Shared Function CreateDC(ByVal lpszDriver As String, ByVal lpszDeviceName As String, ByVal lpszOutput As String, ByVal devMode As IntPtr) As IntPtr
    End Function
    <DllImport("Gdi32", EntryPoint:="DeleteDC", CallingConvention:=CallingConvention.Winapi)> _
    Private Shared Function DeleteDC(ByVal hDC As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' GetDeviceCaps indexes for bits per pixel and number of colour planes; ColorDepth multiplies
    ''' the two.
    ''' </summary>
    Public Const BITSPIXEL As Integer = 12
    Public Const PLANES As Integer = 14
    ''' <summary>
    ''' SHGFI_ICON asks SHGetFileInfo to put an icon handle in hIcon; because SHGFI_LARGEICON is
    ''' zero, SHGFI_ICON alone gives the large icon and adding SHGFI_SMALLICON gives the small one.
    ''' </summary>
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = 0
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFileInfo, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    ''' <summary>
    ''' Layout of SHFILEINFO; the fixed 260 and 80 character buffers must stay as they are, because
    ''' Marshal.SizeOf(shinfo) is passed as the buffer size and Declare Auto picks the character set
    ''' that ByValTStr follows.
    ''' </summary>
    Private Structure SHFileInfo
        Dim hIcon As IntPtr
        Dim iIcon As Integer
        Dim dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure
    ''' <summary>
    ''' Gets the shell's icon for a path or its file type at the chosen size and returns it as a
    ''' Bitmap; the icon handle is destroyed on both return paths once the bitmap has been built.
    ''' </summary>
    Public Function ShellIcon2(ByVal Filename As String, ByVal iSize As IconSize, ByVal FixAlpha As Boolean) As System.Drawing.Bitmap
        ' A one-element array keeps the rest of the code identical to ShellIcon, where the array
        ' is required by ExtractIconEx.
        Dim hNewIcon(0) As IntPtr
        hNewIcon(0) = Nothing
        Dim shinfo As New SHFileInfo
        If iSize = IconSize.Small Then
            SHGetFileInfo(Filename, 0, shinfo, Marshal.SizeOf(shinfo), (SHGFI_ICON + SHGFI_SMALLICON))
            hNewIcon(0) = shinfo.hIcon
        ElseIf iSize = IconSize.Large Then
            SHGetFileInfo(Filename, 0, shinfo, Marshal.SizeOf(shinfo), SHGFI_ICON)
            hNewIcon(0) = shinfo.hIcon
        End If
        ' 32bit check
        If System.Environment.OSVersion.Version.Major >= 5 Then
            ' Together with the outer test this passes for OS version 5.1 or later: 5.0 fails
            ' here, 5.1 passes on the minor number and 6.x passes on the major number.
            If System.Environment.OSVersion.Version.Major > 5 Or System.Environment.OSVersion.Version.Minor >= 1 Then
                ' ColorDepth queries the live display on each call, so the alpha path is taken
                ' only while the screen runs at 32 bits per pixel.
                If ColorDepth = 32 Then
                    If FixAlpha <> False Then
                        Dim oIcon As ICONINFO = New ICONINFO
                        GetIconInfo(hNewIcon(0), oIcon)
                        ' On this path the icon's colour bitmap, which carries alpha in the fourth
                        ' byte of each pixel, becomes a Bitmap and is re-read as ARGB by
                        ' FixAlphaBitmap; on every other path FromHicon converts the whole icon.
                        Dim hBmp As IntPtr = oIcon.hbmColor
                        Dim oBMP As Bitmap = Bitmap.FromHbitmap(hBmp)
                        DestroyIcon(hBmp)
                        DestroyIcon(hNewIcon(0))
                        Return FixAlphaBitmap(oBMP)
                    End If
                End If
            End If
        End If
        ' Reached when FixAlpha is False, the OS is older than 5.1 or the display is not 32-bit;
        ' the bitmap is built before DestroyIcon frees the handle.
        Dim bmp3 As System.Drawing.Bitmap = System.Drawing.Bitmap.FromHicon(hNewIcon(0))
        DestroyIcon(hNewIcon(0))
        Return bmp3
    End Function
    ''' <summary>
    ''' Performs the same conversion as ShellIcon2, but takes the icon by its zero-based index from
    ''' shell32.dll itself; for example, StartIndex 3 with Large True extracts the fourth icon at
    ''' large size.
    ''' </summary>
    Public Function ShellIcon(ByVal StartIndex As Integer, ByVal Large As Boolean, ByVal FixAlpha As Boolean) As System.Drawing.Bitmap
        Dim hNewIcon(0) As IntPtr
        hNewIcon(0) = Nothing
        If Large = True Then
            ' Only one icon is requested (nIcons 1), into hNewIcon(0); if nothing is extracted,
            ' the slot keeps the zero it was set to.
            ExtractLargeIconEx("shell32.dll", StartIndex, hNewIcon, IntPtr.Zero, 1)
        Else
            ExtractSmallIconEx("shell32.dll", StartIndex, IntPtr.Zero, hNewIcon, 1)
        End If
        ' 32bit check
        If System.Environment.OSVersion.Version.Major >= 5 Then
            If System.Environment.OSVersion.Version.Major > 5 Or System.Environment.OSVersion.Version.Minor >= 1 Then
                If ColorDepth = 32 Then
                    If FixAlpha <> False Then
                        Dim oIcon As ICONINFO = New ICONINFO
                        GetIconInfo(hNewIcon(0), oIcon)
                        Dim hBmp As IntPtr = oIcon.hbmColor
                        Dim oBMP As Bitmap = Bitmap.FromHbitmap(hBmp)
                        DestroyIcon(hBmp)
                        DestroyIcon(hNewIcon(0))
                        Return FixAlphaBitmap(oBMP)
                    End If
                End If
            End If
        End If
        Dim bmp3 As System.Drawing.Bitmap = System.Drawing.Bitmap.FromHicon(hNewIcon(0))
        DestroyIcon(hNewIcon(0))
        Return bmp3
    End Function
    ''' <summary>
    ''' Reinterprets the source's pixel bytes as Format32bppArgb and returns an independent copy.
    ''' The source must hold 4 bytes per pixel, because its stride and Scan0 are handed unchanged to
    ''' a 32-bit ARGB wrapper.
    ''' </summary>
    Private Function FixAlphaBitmap(ByVal bmSource As Bitmap) As Bitmap
        Dim r As New Rectangle(0, 0, bmSource.Width, bmSource.Height)
        Dim bmDat As BitmapData = bmSource.LockBits(r, ImageLockMode.ReadOnly, bmSource.PixelFormat)
        ' This wrapper owns no memory and reads the locked bytes in place, so the fourth byte of
        ' each pixel now counts as alpha.
        Dim bmCopy As New Bitmap(bmDat.Width, bmDat.Height, bmDat.Stride, PixelFormat.Format32bppArgb, bmDat.Scan0)
        ' The bytes are copied while they are locked: unlocked, they are no longer the bitmap's.
        FixAlphaBitmap = bmCopy.Clone(r, PixelFormat.Format32bppArgb)
        bmSource.UnlockBits(bmDat)
    End Function
    ''' <summary>
    ''' Display bits per pixel: 32 bits on 1 plane gives 32, and 8 bits on 4 planes would also give
    ''' 32. A display DC is created and deleted on every read.
    ''' </summary>
    Public ReadOnly Property ColorDepth() As Integer
        Get
            Dim iCount As Integer
            Dim hDC As IntPtr
            hDC = CreateDC("DISPLAY", Nothing, Nothing, IntPtr.Zero)
            iCount = GetDeviceCaps(hDC, BITSPIXEL)
            iCount = iCount * GetDeviceCaps(hDC, PLANES)
            DeleteDC(hDC)
            ColorDepth = iCount
        End Get
    End Property
    ''' <summary>
    ''' Adds one item per file in strPath to lvwFiles, with the full path in Tag, and fills one
    ''' 32-bit ImageList at the requested size with an icon per FileTypes entry. Unlike the two-list
    ''' overload, lstUniqueTypes is left unsorted, so GetUniqueFileTypes sees files in
    ''' Directory.GetFiles order and merges same-extension files only when they come one after
    ''' another.
    ''' </summary>
    Public Sub GetFileIcons(ByVal strPath As String, ByRef lvwFiles As ListView, ByVal ISize As IconSize)
        Dim imlS As New ImageList
        Dim lstUniqueTypes As New ListBox
        If ISize = IconSize.Small Then
            imlS.ImageSize = New Size(16, 16)
            imlS.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        ElseIf ISize = IconSize.Large Then
            imlS.ImageSize = New Size(32, 32)
            imlS.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        End If
        ' Items already in the view stay, and GetUniqueFileTypes and ShowAllIcons cover them too.
        For Each strFile As String In Directory.GetFiles(strPath)
            With lvwFiles.Items.Add(Path.GetFileName(strFile))
                .Tag = strFile
            End With
        Next
        GetUniqueFileTypes(lvwFiles, lstUniqueTypes)
        ' FileTypes(0) is a placeholder, so an upper bound of 0 (Nothing for an Integer) means no
        ' types were found and no image list is attached.
        Dim intUbound As Integer = UBound(FileTypes)
        Dim i As Long
        If intUbound = Nothing Then
            Exit Sub
        Else
            For i = 1 To intUbound
                ' Entry i gets image i - 1 because the ImageList starts at 0 while real entries
                ' start at 1; for example, entries 1 to 3 take images 0, 1 and 2.
                imlS.Images.Add(GetIcon(FileTypes(i).Filename, ISize))
                FileTypes(i).ImageIndex = i - 1
            Next i
            ShowAllIcons(lvwFiles, imlS, ISize)
        End If
    End Sub
    ''' <summary>
    ''' Works like the sized overload but builds matching 16x16 and 32x32 lists, so each entry's
    ''' ImageIndex is valid in both and the view can switch between small and large icons.
    ''' </summary>
    Public Sub GetFileIcons(ByVal strPath As String, ByRef lvwFiles As ListView)
        Dim imlS As New System.Windows.Forms.ImageList
        Dim imlL As New System.Windows.Forms.ImageList
        Dim lstUniqueTypes As New ListBox
        ' Sorting the "ext,path" strings puts all files of one extension together, so the
        ' consecutive check in GetUniqueFileTypes leaves one entry per extension.
        lstUniqueTypes.Sorted = True
        imlS.ImageSize = New Size(16, 16)
        imlL.ImageSize = New Size(32, 32)
        imlS.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        imlL.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit

        For Each strFile As String In Directory.GetFiles(strPath)
            With lvwFiles.Items.Add(Path.GetFileName(strFile))
                .Tag = strFile
            End With
        Next
        GetUniqueFileTypes(lvwFiles, lstUniqueTypes)
        Dim intUbound As Integer = UBound(FileTypes)
        Dim i As Long
        If intUbound = Nothing Then
            Exit Sub
        Else
            For i = 1 To intUbound
                imlS.Images.Add(GetIcon(FileTypes(i).Filename, IconSize.Small))
                imlL.Images.Add(GetIcon(FileTypes(i).Filename, IconSize.Large))
                FileTypes(i).ImageIndex = i - 1
            Next i
            ShowAllIcons(lvwFiles, imlS, imlL)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds icons for the items already in lvwFiles; each item's Tag must hold its full path
    ''' and its Text its file name.
    ''' </summary>
    Public Sub GetFileIcons(ByRef lvwFiles As ListView)
        Dim imlS As New System.Windows.Forms.ImageList
        Dim imlL As New System.Windows.Forms.ImageList
        Dim lstUniqueTypes As New ListBox
        lstUniqueTypes.Sorted = True
        imlS.ImageSize = New Size(16, 16)
        imlL.ImageSize = New Size(32, 32)
        imlS.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        imlL.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        GetUniqueFileTypes(lvwFiles, lstUniqueTypes)
        Dim intUbound As Integer = UBound(FileTypes)
        Dim i As Long
        If intUbound = Nothing Then
            Exit Sub
        Else
            For i = 1 To intUbound
                imlS.Images.Add(GetIcon(FileTypes(i).Filename, IconSize.Small))
                imlL.Images.Add(GetIcon(FileTypes(i).Filename, IconSize.Large))
                FileTypes(i).ImageIndex = i - 1
            Next i
            ShowAllIcons(lvwFiles, imlS, imlL)
        End If
    End Sub
    ''' <summary>
    ''' One icon source: Ext is the lower-case extension with its dot, Filename is the lower-case
    ''' full path whose shell icon is used, and ImageIndex is its slot in the ImageLists.
    ''' </summary>
    Private Structure typFileType
        Dim Ext As String
        Dim Filename As String
        Dim ImageIndex As Integer
    End Structure
    ''' <summary>
    ''' Shared by GetUniqueFileTypes, the GetFileIcons overloads and FileTypeImageIndex; each
    ''' GetUniqueFileTypes call resets it to just the empty element 0.
    ''' </summary>
    Dim FileTypes() As typFileType
    ''' <summary>
    ''' Fills FileTypes from lvw's items, using lst as a scratch list of "ext,path" strings that is
    ''' sorted when its Sorted property is set. For example, the sorted entries .bmp a.bmp, .bmp
    ''' b.bmp, .ico c.ico and .ico d.ico give .bmp with a.bmp, then c.ico and d.ico separately,
    ''' because .exe, .ico and .lnk files may each carry their own icon.
    ''' </summary>
    Private Sub GetUniqueFileTypes(ByRef lvw As ListView, ByRef lst As ListBox)
        ' No extension can equal "***", so the first ordinary item always opens an entry.
        Dim strLast As String = "***"
        Dim intNumFileTypes As Integer
        lst.Items.Clear()
        ReDim FileTypes(0)
        For Each lviDummy As ListViewItem In lvw.Items
            With lst.Items
                ' Both parts are lower-cased; the Tag holds the full path that GetFileIcons set.
                .Add(LCase(IO.Path.GetExtension(lviDummy.Text)) & "," & LCase(lviDummy.Tag))
            End With
        Next
        Dim j As Integer
        With lst
            For j = 0 To .Items.Count - 1
                ' With a limit of 2, the string splits only at its first comma, between the
                ' extension and the path.
                Dim varTemp As Object = Split(LCase(.Items(j)), ",", 2)
                If varTemp(0) = ".exe" Or varTemp(0) = ".ico" Or varTemp(0) = ".lnk" Then
                    intNumFileTypes = UBound(FileTypes) + 1
                    ReDim Preserve FileTypes(intNumFileTypes)
                    FileTypes(intNumFileTypes).Ext = CStr(varTemp(0))
                    FileTypes(intNumFileTypes).Filename = CStr(varTemp(1))
                    strLast = CStr(varTemp(0))
                ElseIf varTemp(0) <> strLast Then
                    intNumFileTypes = UBound(FileTypes) + 1
                    ReDim Preserve FileTypes(intNumFileTypes)
                    FileTypes(intNumFileTypes).Ext = CStr(varTemp(0))
                    FileTypes(intNumFileTypes).Filename = CStr(varTemp(1))
                    strLast = CStr(varTemp(0))
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Attaches iml to the view for the given size and sets every item's ImageIndex, looking up
    ''' .exe, .ico and .lnk items by full path and all others by extension. FileTypeImageIndex
    ''' returns -1 when nothing matches, which leaves that item without an image.
    ''' </summary>
    Private Sub ShowAllIcons(ByRef lvw As ListView, ByVal iml As ImageList, ByVal ISize As IconSize)
        With lvw
            If ISize = IconSize.Large Then
                .LargeImageList = iml
            ElseIf ISize = IconSize.Small Then
                .SmallImageList = iml
            End If
            Dim lvlDummy As ListViewItem
            Dim strExtension As String
            Dim strLastExt As String
            Dim lngIconIndex As Integer
            For Each lvlDummy In .Items
                strExtension = System.IO.Path.GetExtension(LCase(lvlDummy.Text))
                ' The extension is compared in lower case, matching how GetUniqueFileTypes stored
                ' these extensions.
                If strExtension = ".exe" Or strExtension = ".ico" Or strExtension = ".lnk" Then
                    lngIconIndex = FileTypeImageIndex(CStr(lvlDummy.Tag), "file")
                    lvlDummy.ImageIndex = lngIconIndex
                Else
                    ' A run of same-extension items reuses the index found for its first item.
                    ' strLastExt starts as Nothing, which equals "" in a VB string comparison, so
                    ' a first item with no extension reuses lngIconIndex's initial 0.
                    If strExtension = strLastExt Then
                        lvlDummy.ImageIndex = lngIconIndex
                    Else
                        lngIconIndex = FileTypeImageIndex(strExtension, "ext")
                        lvlDummy.ImageIndex = lngIconIndex
                    End If
                End If
                ' A file with its own icon changes the index too, so the next file looks its type up.
                strLastExt = strExtension
            Next
        End With
    End Sub
    ''' <summary>
    ''' Performs the same mapping for a view holding both lists; one ImageIndex serves both because
    ''' the GetFileIcons overloads add small and large icons in step.
    ''' </summary>
    Private Sub ShowAllIcons(ByRef lvw As ListView, ByVal imlS As ImageList, ByVal imlL As ImageList)
        ' Any failing statement is skipped and execution goes on with the next one, so one bad
        ' item does not stop the rest.
        On Error Resume Next
        With lvw
            .LargeImageList = imlL
            .SmallImageList = imlS
            Dim lvlDummy As ListViewItem
            Dim strExtension As String
            Dim strLastExt As String
            Dim lngIconIndex As Integer
            For Each lvlDummy In .Items
                strExtension = System.IO.Path.GetExtension(LCase(lvlDummy.Text))
                If strExtension = ".exe" Or strExtension = ".ico" Or strExtension = ".lnk" Then
                    lngIconIndex = FileTypeImageIndex(CStr(lvlDummy.Tag), "file")
                    lvlDummy.ImageIndex = lngIconIndex
                Else
                    If strExtension = strLastExt Then
                        lvlDummy.ImageIndex = lngIconIndex
                    Else
                        lngIconIndex = FileTypeImageIndex(strExtension, "ext")
                        lvlDummy.ImageIndex = lngIconIndex
                    End If
                End If
                ' A file with its own icon changes the index too, so the next file looks its type up.
                strLastExt = strExtension
            Next
        End With
    End Sub
    ''' <summary>
    ''' Searches FileTypes linearly and case-insensitively, by Filename when SearchType is "file"
    ''' and by Ext when it is "ext"; the first match wins, and no match or any other SearchType
    ''' returns -1. The scan includes the placeholder element 0, whose fields are Nothing.
    ''' </summary>
    Private Function FileTypeImageIndex(ByVal strSearch As String, ByVal SearchType As String) As Integer
        Dim intIndex As Integer
        If SearchType = "file" Then
            For intIndex = LBound(FileTypes) To UBound(FileTypes)
                If LCase(strSearch) = LCase(FileTypes(intIndex).Filename) Then
                    FileTypeImageIndex = FileTypes(intIndex).ImageIndex
                    Exit Function
                End If
            Next
        ElseIf SearchType = "ext" Then
            For intIndex = LBound(FileTypes) To UBound(FileTypes)
                If LCase(strSearch) = LCase(FileTypes(intIndex).Ext) Then
                    FileTypeImageIndex = FileTypes(intIndex).ImageIndex
                    Exit Function
                End If
            Next
        End If
        FileTypeImageIndex = -1
    End Function
    ''' <summary>
    ''' Wraps the shell's icon handle for Filename at the chosen size in an Icon; the handle is read
    ''' from shinfo, not from SHGetFileInfo's return value.
    ''' </summary>
    Public Function GetIcon(ByVal Filename As String, ByVal iSize As IconSize) As System.Drawing.Icon
        Dim Index As IntPtr
        Dim shinfo As New SHFileInfo
        If iSize = IconSize.Small Then
            Index = SHGetFileInfo(Filename, 0, shinfo, Marshal.SizeOf(shinfo), (SHGFI_ICON + SHGFI_SMALLICON))
        ElseIf iSize = IconSize.Large Then
            Index = SHGetFileInfo(Filename, 0, shinfo, Marshal.SizeOf(shinfo), SHGFI_ICON)
        End If
        GetIcon = Drawing.Icon.FromHandle(shinfo.hIcon)
    End Function
    ''' <summary>
    ''' Saves the dialog in one of three modes chosen by the form caption: "Edit content" renames
    ''' and updates, "Duplicate content" copies, and any other caption creates a new entry. Each
    ''' mode writes DDPro and DDContents, then mirrors the change on Form1.ConList.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim conImport As DorviZo.DorviZoTLN
        Dim conImport2 As DorviZo.DorviZoTLN
        Dim Reader As OleDb.OleDbDataReader
        Dim ProCmd_Import As OleDb.OleDbCommand
        ' A blank or whitespace-only name stops here and leaves the dialog open.
        If Trim(Text1.Text) = "" Then
            MsgBox("You must enter a name for the new content.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' The name clash check is skipped only when editing without changing the name, so an entry
        ' can be saved over itself.
        If Text = "Edit content" AndAlso Text1.Text = Form1.ConList.SelectedNode.Text Then
        Else
            Call ProConn.Open()
            ProComm.CommandText = "SELECT CName FROM DDContents WHERE CName=?"
            ProComm.Connection = ProConn
            ProComm.Parameters.Clear()
            ProComm.Parameters.AddWithValue("@CName", Trim(Text1.Text))
            Reader = ProComm.ExecuteReader
            ProComm.Parameters.Clear()
            ' The first matching row shows the message and jumps to newest, skipping every save
            ' and leaving the dialog open; only the focus move runs.
            While (Reader.Read())
                MsgBox("There is content has the same name, change the name of the new content.", MsgBoxStyle.Critical, "Error")
                Call ProConn.Close()
                GoTo newest
            End While
            Call ProConn.Close()
        End If
        ' New mode: the node is added to ConList first and then given its text, description and
        ' image.
        If Text <> "Edit content" And Text <> "Duplicate content" Then
            conImport = New DorviZo.DorviZoTLN
            Form1.ConList.Nodes.Add(conImport)
            conImport.Text = Text1.Text
            conImport.Description = Text2.Text
            ' In new mode, Check1 off means no icon; with it on, the focused LView1 file is used
            ' when one is selected, and Default.ico otherwise.
            If Check1.Checked = True Then
                If LView1.SelectedIndices.Count <> 0 Then
                    ' PBox1 already shows the selected file's image from
                    ' LView1_SelectedIndexChanged; if the file no longer exists, Default.ico is
                    ' loaded instead.
                    If File.Exists(DPath & "\List Icons\" & LView1.FocusedItem.Text) = True Then
                        conImport.Image = PBox1.Image
                    Else
                        conImport.Image = New System.Drawing.Bitmap(ShellIcon2(DPath & "\List Icons\Default.ico", IconSize.Large, True))
                    End If
                Else
                    conImport.Image = New System.Drawing.Bitmap(ShellIcon2(DPath & "\List Icons\Default.ico", IconSize.Large, True))
                End If
            End If
            ProCmd_Import = New OleDb.OleDbCommand
            ' OleDb binds ? placeholders by position, not by name, so parameters must be added in
            ' placeholder order: here lastupd and then proflist, with profpage empty and pageno
            ' '1' written literally.
            ProCmd_Import.CommandText = "Insert Into DDPro (lastupd,profpage,proflist,pageno) Values (?, '', ?, '1')"
            ProCmd_Import.Parameters.AddWithValue("@lastupd", "Last update: " & Format(Now, "M/d/yyyy h:mm tt"))
            ProCmd_Import.Parameters.AddWithValue("@proflist", Text1.Text)
            ProCmd_Import.Connection = ProConn
            ProCmd_Import.Connection.Open()
            ProCmd_Import.ExecuteNonQuery()
            ProCmd_Import.Connection.Close()


            ' The same command object is reused, so its DDPro parameters are cleared before the
            ' DDContents ones are added.
            ProCmd_Import.Parameters.Clear()
            ProCmd_Import.Parameters.AddWithValue("@CName", Text1.Text)
            ProCmd_Import.Parameters.AddWithValue("@CDescription", Text2.Text)
            If Check1.Checked = True Then
                If LView1.SelectedIndices.Count <> 0 Then
                    ProCmd_Import.CommandText = "Insert Into DDContents (CName,CDescription,CIcon) Values (?, ?, ?)"
                    ' The full path is stored, even though LView1 shows only the file name.
                    ProCmd_Import.Parameters.AddWithValue("@CIcon", DPath & "\List Icons\" & LView1.FocusedItem.Text)
                Else
                    ProCmd_Import.CommandText = "Insert Into DDContents (CName,CDescription,CIcon) Values (?, ?, ?)"
                    ProCmd_Import.Parameters.AddWithValue("@CIcon", DPath & "\List Icons\Default.ico")
                End If
            Else
                ' With no icon, CIcon is written as an empty string and only the name and
                ' description bind.
                ProCmd_Import.CommandText = "Insert Into DDContents (CName,CDescription,CIcon) Values (?, ?, '')"
            End If
            ProCmd_Import.Connection = ProConn
            ProCmd_Import.Connection.Open()
            ProCmd_Import.ExecuteNonQuery()
            ProCmd_Import.Connection.Close()
            ' DoEvents lets pending messages run before GetByName looks up the new node to select
            ' it.
            System.Windows.Forms.Application.DoEvents()
            Form1.ConList.SelectedNode = Form1.ConList.GetByName(Text1.Text, Form1.ConList.Nodes)
            Form1.ConList.Refresh()
        ElseIf Text = "Edit content" Then
            ' Form1.Label8 holds the name from before the edit; it keys both updates below.
            SaveConName = Trim(Form1.Label8.Text)
            Form1.Label6.Text = "Last update: " & Format(Now, "M/d/yyyy h:mm tt")
            Call CComma()
            ProCmd_Import = New OleDb.OleDbCommand
            ' Every DDPro row filed under the old name moves to the new name with a fresh
            ' timestamp.
            ProCmd_Import.CommandText = "Update DDPro Set lastupd=?, " & _
            "proflist=?" & _
            " WHERE proflist=?"
            ProCmd_Import.Parameters.AddWithValue("@lastupd", Form1.Label6.Text)
            ProCmd_Import.Parameters.AddWithValue("@proflist", Trim(Form7.DefInstance.Text1.Text))
            ProCmd_Import.Parameters.AddWithValue("@oldproflist", SaveConName)
            ProCmd_Import.Connection = ProConn
            ProCmd_Import.Connection.Open()
            ProCmd_Import.ExecuteNonQuery()
            ProCmd_Import.Connection.Close()
            ProCmd_Import.Parameters.Clear()
            ProCmd_Import.Parameters.AddWithValue("@CName", Text1.Text)
            ProCmd_Import.Parameters.AddWithValue("@CDescription", Text2.Text)
            If Check1.Checked = True Then
                If LView1.SelectedIndices.Count <> 0 Then
                    ' Parameters bind in this order: CName, CDescription, CIcon, and then
                    ' @OldCName for the WHERE clause, which is added after the branch.
                    ProCmd_Import.CommandText = "Update DDContents Set CName=?, " & _
                    "CDescription=?, " & _
                    "CIcon=?" & _
                    " WHERE CName=?"
                    ProCmd_Import.Parameters.AddWithValue("@CIcon", DPath & "\List Icons\" & LView1.FocusedItem.Text)
                Else
                    ProCmd_Import.CommandText = "Update DDContents Set CName=?, " & _
                    "CDescription=?, " & _
                    "CIcon=?" & _
                    " WHERE CName=?"
                    ' With nothing selected, the icon shown (the content's own, IcoImgPath) is kept.
                    ProCmd_Import.Parameters.AddWithValue("@CIcon", IIf(PBox1.Image Is Nothing, DPath & "\List Icons\Default.ico", IcoImgPath))
                End If
            Else
                ' With CIcon written literally, three placeholders remain: CName, CDescription and
                ' the old name.
                ProCmd_Import.CommandText = "Update DDContents Set CName=?, " & _
                "CDescription=?, " & _
                "CIcon=''" & _
                " WHERE CName=?"
            End If
            ' Added after every branch so it always lands on the final WHERE placeholder, whatever
            ' the branch added before it.
            ProCmd_Import.Parameters.AddWithValue("@OldCName", SaveConName)

            ProCmd_Import.Connection = ProConn
            ProCmd_Import.Connection.Open()
            ProCmd_Import.ExecuteNonQuery()
            ProCmd_Import.Connection.Close()
            Form1.ConList.SelectedNode.Text = Text1.Text
            Form1.ConList.SelectedNode.Description = Text2.Text
            If Check1.Checked = True Then
                If LView1.SelectedIndices.Count <> 0 Then
                    If File.Exists(DPath & "\List Icons\" & LView1.FocusedItem.Text) = True Then
                        Form1.ConList.SelectedNode.Image = PBox1.Image
                    Else
                        Form1.ConList.SelectedNode.Image = New System.Drawing.Bitmap(ShellIcon2(DPath & "\List Icons\Default.ico", IconSize.Large, True))
                    End If
                Else
                    ' With nothing selected, the node keeps its image unless PBox1 is empty, in
                    ' which case Default.ico is shown.
                    If PBox1.Image Is Nothing Then
                        Form1.ConList.SelectedNode.Image = New System.Drawing.Bitmap(ShellIcon2(DPath & "\List Icons\Default.ico", IconSize.Large, True))
                    End If
                End If
            Else
                Form1.ConList.SelectedNode.Image = Nothing
            End If
            Form1.ConList.Refresh()
        ElseIf Text = "Duplicate content" Then
            ' The source entry's name comes from Form1.Label8, and its DDPro rows are copied under
            ' the new name.
            SaveConName = Trim(Form1.Label8.Text)
            Call ProConn.Open()
            ProComm.CommandText = "SELECT * FROM DDPro WHERE proflist=?"
            ProComm.Connection = ProConn
            ProComm.Parameters.Clear()
            ProComm.Parameters.AddWithValue("@proflist", SaveConName)
            Reader = ProComm.ExecuteReader
            ProComm.Parameters.Clear()
            ' Each copied row keeps its profpage and pageno and takes Form1.Label6's text as
            ' lastupd.
            While (Reader.Read())
                ProCmd_Import = New OleDb.OleDbCommand
                ProCmd_Import.CommandText = "Insert Into DDPro (lastupd,profpage,proflist,pageno) Values (?, ?, ?, ?)"
                ProCmd_Import.Parameters.AddWithValue("@lastupd", Form1.Label6.Text)
                ProCmd_Import.Parameters.AddWithValue("@profpage", Reader.Item("profpage"))
                ProCmd_Import.Parameters.AddWithValue("@proflist", Text1.Text)
                ProCmd_Import.Parameters.AddWithValue("@pageno", Reader.Item("pageno"))
                ' Each insert gets its own connection built from ProConn's connection string,
                ' because ProConn is still serving the open reader.
                ProCmd_Import.Connection = New OleDb.OleDbConnection(ProConn.ConnectionString)
                ProCmd_Import.Connection.Open()
                ProCmd_Import.ExecuteNonQuery()
                ProCmd_Import.Connection.Close()
            End While
            Call ProConn.Close()
            ProCmd_Import = New OleDb.OleDbCommand
            ProCmd_Import.Parameters.AddWithValue("@CName", Text1.Text)
            ProCmd_Import.Parameters.AddWithValue("@CDescription", Text2.Text)
            If Check1.Checked = True Then
                If LView1.SelectedIndices.Count <> 0 Then
                    ProCmd_Import.CommandText = "Insert Into DDContents (CName,CDescription,CIcon) Values (?, ?, ?)"
                    ProCmd_Import.Parameters.AddWithValue("@CIcon", DPath & "\List Icons\" & LView1.FocusedItem.Text)
                Else
                    ' With nothing selected, IcoImgPath is reused when PBox1 shows an image;
                    ' otherwise Default.ico is stored.
                    If PBox1.Image Is Nothing Then
                        ProCmd_Import.CommandText = "Insert Into DDContents (CName,CDescription,CIcon) Values (?, ?, ?)"
                        ProCmd_Import.Parameters.AddWithValue("@CIcon", DPath & "\List Icons\Default.ico")
                    Else
                        ProCmd_Import.CommandText = "Insert Into DDContents (CName,CDescription,CIcon) Values (?, ?, ?)"
                        ProCmd_Import.Parameters.AddWithValue("@CIcon", IcoImgPath)
                    End If
                End If
            Else
                ProCmd_Import.CommandText = "Insert Into DDContents (CName,CDescription,CIcon) Values (?, ?, '')"
            End If
            ProCmd_Import.Connection = ProConn
            ProCmd_Import.Connection.Open()
            ProCmd_Import.ExecuteNonQuery()
            ProCmd_Import.Connection.Close()
            conImport2 = New DorviZo.DorviZoTLN
            Form1.ConList.Nodes.Add(conImport2)
            conImport2.Text = Text1.Text
            conImport2.Description = Text2.Text
            If Check1.Checked = True Then
                If LView1.SelectedIndices.Count <> 0 Then
                    If File.Exists(DPath & "\List Icons\" & LView1.FocusedItem.Text) = True Then
                        ' Unlike new and edit modes, the node image is loaded again from the file
                        ' rather than taken from PBox1.
                        conImport2.Image = New System.Drawing.Bitmap(ShellIcon2(DPath & "\List Icons\" & LView1.FocusedItem.Text, IconSize.Large, True))
                    Else
                        conImport2.Image = New System.Drawing.Bitmap(ShellIcon2(DPath & "\List Icons\Default.ico", IconSize.Large, True))
                    End If
                Else
                    If PBox1.Image Is Nothing Then
                        conImport2.Image = New System.Drawing.Bitmap(ShellIcon2(DPath & "\List Icons\Default.ico", IconSize.Large, True))
                    Else
                        conImport2.Image = PBox1.Image
                    End If
                End If
            End If
            System.Windows.Forms.Application.DoEvents()
            Form1.ConList.SelectedNode = Form1.ConList.GetByName(Text1.Text, Form1.ConList.Nodes)
            Form1.ConList.Refresh()
        End If
        ' After a save, the dialog closes, LastRecCount runs, and control falls through to newest
        ' just as on the clash path.
        Me.Close()
        Call LastRecCount()
newest:
        Form1.Text1.Focus()
    End Sub

    ''' <summary>
    ''' Closes the shared instance without saving and returns focus to Form1.Text1.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Form7.DefInstance.Close()
        Form1.Text1.Focus()
    End Sub
    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        ' Enter (character 13, the value of Keys.Return) saves as if Command1 had been clicked.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Return Then
            Command1_Click(Command1, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Refills the icon picker on each load from the List Icons folder under DPath, with small and
    ''' large shell icons.
    ''' </summary>
    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LView1.Items.Clear()
        GetFileIcons(DPath & "\List Icons\", LView1)
    End Sub
    Private Sub LView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LView1.SelectedIndexChanged
        ' Errors are ignored here, so when FocusedItem is Nothing or the file cannot be read,
        ' PBox1 keeps its previous image.
        On Error Resume Next
        ' The test is case-sensitive and checks only the last three characters, so a.ICO is loaded
        ' through Bitmap.FromFile while a.ico gets the shell's alpha-aware large icon.
        If Microsoft.VisualBasic.Strings.Right(LView1.FocusedItem.Text, 3) = "ico" Then
            PBox1.Image = New System.Drawing.Bitmap(ShellIcon2(DPath & "\List Icons\" & LView1.FocusedItem.Text, IconSize.Large, True))
        Else
            ' Copying into a new Bitmap gives PBox1 an image separate from the one FromFile
            ' loaded.
            PBox1.Image = New System.Drawing.Bitmap(Bitmap.FromFile(DPath & "\List Icons\" & LView1.FocusedItem.Text))
        End If
    End Sub

    ''' <summary>
    ''' The picker can be used only while an icon is wanted; Command1_Click reads LView1's selection
    ''' only when Check1 is checked.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        If Check1.Checked = True Then
            LView1.Enabled = True
        Else
            LView1.Enabled = False
        End If
    End Sub
End Class
