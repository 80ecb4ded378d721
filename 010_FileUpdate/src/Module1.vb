''' <summary>
''' Removes a fixed set of ten files from the folder the program runs from, then exits. Main does
''' all the work in one pass: each file name is joined to the base directory, tested for existence
''' and deleted only when found, with no state shared between the checks.
''' </summary>
Module Module1

    ''' <summary>
    ''' Files are handled one after another, and the order has no effect on the result. An exception
    ''' from any deletion, such as a locked or read-only file, ends Main and leaves the later files
    ''' in place.
    ''' </summary>
    Sub Main()
        ' BaseDirectory ends with a path separator, so plain concatenation gives a full path. The
        ' existence test keeps DeleteFile from throwing when a file is already gone.
        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "cyggcc_s-1.dll") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "cyggcc_s-1.dll")
        End If

        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "cygiconv-2.dll") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "cygiconv-2.dll")
        End If

        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "cygpopt-0.dll") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "cygpopt-0.dll")
        End If

        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "cygwin1.dll") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "cygwin1.dll")
        End If

        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "rsync.exe") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "rsync.exe")
        End If

        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "zipVHD.vbs") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "zipVHD.vbs")
        End If

        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "cygcrypto-0.9.8.dll") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "cygcrypto-0.9.8.dll")
        End If

        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "cygintl-3.dll") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "cygintl-3.dll")
        End If

        ' Both cygintl names are listed, so either one that is present is removed.
        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "cygintl-8.dll") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "cygintl-8.dll")
        End If

        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory() + "cygz.dll") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory() + "cygz.dll")
        End If
    End Sub

End Module
