Imports System.Runtime.InteropServices

Public Class LZNV_DemoApp_VB_NET_ClientForm_x64

    ''' <summary>
    ''' VB.NET Demo Client 
    ''' x64 Intel CPU (x64 Microsoft Windows PC)
    ''' Generated on: July 25, 2020
    ''' LZNV SDK DLL v2.15.4499 PRO
    ''' </summary>

    '**************************
    'Constant Definitions
    '**************************
    Public Const _LZNV_MAXPATH_ As Integer = 321
    ''' <summary>
    ''' Written into _command_to_execute. 1 selects encode and 0 selects decode.
    ''' </summary>
    Public Const _LZNV_COMMAND_ENCODE As Integer = 1
    Public Const _LZNV_COMMAND_DECODE As Integer = 0

    '**************************
    'Main LZNV entry point calling
    ' convention Declaration
    ' __declspec(dllexport)
    ' LZNV_RETURN_CODE LZNV_Main_File_Compress(
    ' _in_ _out_ LZNV_File_Command_Structure* _lznv_encode_structure); 
    '**************************
    <StructLayout(LayoutKind.Sequential, Pack:=8)>
    Public Structure LZNV_File_Command_Structure
        ''' <summary>
        ''' Field order and types must match the native structure byte for byte. With Pack 8, the
        ''' eight single bytes fill offsets 0 to 7, the UInt32s sit at 8 and 12, the UInt64 at 16,
        ''' the password at 24, the source path at 36 and the target path at 678, for 1320 bytes in
        ''' all.
        ''' </summary>
        Public _verbose As Byte
        Public _use_callback As Byte
        Public _cpu_priority_level As Byte
        Public _internal_verification As Byte
        Public _encoding_method As Byte
        Public _command_to_execute As Byte
        Public _memory_level As Byte
        Public _reserved8 As Byte

        Public _file_adler32 As UInt32
        Public _reserved32 As UInt32

        Public _reserved64 As UInt64

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=12)>
        Public _sz_password() As Byte ' < static password buffer of 12 bytes
        'char						_sz_password[_LZNV_PASS_BUFFER_SIZE_];
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=_LZNV_MAXPATH_ * 2)>
        Public _source_file_path() As Byte      ' <Formally must be LZNV_MAXPATH
        ' wchar_t = 2 bytes
        ' char							_source_file_path[_LZNV_MAXPATH_
        ' Target File path should also account for ".lznv" or ".unlznv"
        ' extension change
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=_LZNV_MAXPATH_ * 2)>
        Public _target_file_path() As Byte
        ' char							_target_file_path[_LZNV_MAXPATH_
    End Structure

    Private LZNV_DLL_Handle As IntPtr ' LZNV DLL Base address
    Private LZNV_DLL_Export_pfHandle As IntPtr
    Private LZNV_SDK_DLL_Path As String = "LZNV_DLL_v2.15.4899c.dll"
    Private LZNV_DLL_Main_Function_Str As String = "LZNV_Main_File_Compress"
    ''' <summary>
    ''' ByRef passes the structure by address, matching the pointer parameter of the native export,
    ''' which is marked in and out.
    ''' </summary>
    Public Delegate Function LZNV_Encode_Decode_Main(ByRef _lznv_encode_structure As LZNV_File_Command_Structure) As Integer 'Export symbol of LZNV DLL
    'to call at run time
    Private _source_file As String
    Private _target_file As String

    Private Sub Error_MSG(ByVal message As String)
        MsgBox(message, vbOKOnly, "Error")
    End Sub


    'All these fields are predefined for the user's convenience
    'Only the "property pages" panel areas require field settings
    Sub LZNVEncode_onClick(sender As Object, e As EventArgs) Handles Button_LZNVEncode.Click

        ' Fields that are not assigned below stay at their default of zero, including verbose,
        ' callback, verification and the reserved fields.
        Dim _lznv_encode_cmd As LZNV_File_Command_Structure
        'Configure the LZNV encode command structure presets
        If (SourceFile_textBox.TextLength = 0) Or (TargetFile_textBox.TextLength = 0) Then
            Error_MSG("No input files were specified!")
            Return
        End If

        ' If the export was not found at load, this pointer is IntPtr.Zero, and no delegate can be made from it.
        If (LZNV_DLL_Export_pfHandle = IntPtr.Zero) Then
            Error_MSG("LZNV SDK DLL Main Proc could not be found")
            Return
        End If
        Dim encoder As LZNV_Encode_Decode_Main = Runtime.InteropServices.Marshal.GetDelegateForFunctionPointer(LZNV_DLL_Export_pfHandle, GetType(LZNV_Encode_Decode_Main))
        'Configure LZNV encode source and target file settings here
        Dim lznv_compress_error As Integer = 0
        _lznv_encode_cmd._memory_level = 2 ' Encoder sliding window memory level: Maximum speed
        _lznv_encode_cmd._encoding_method = 0 ' fastest: the data stream is not modelled, only run length encoded  
        _lznv_encode_cmd._cpu_priority_level = 3 ' above the normal CPU scheduling priority (maximum Processor Time) for LZNV SDK CPU steal time.
        '1 = BELOW_NORMAL; 2 = NORMAL_PRIORITY; 3 = ABOVE_NORMAL; 4 = HIGH_PRIORITY; 5 = REALTIME_PRIORITY
        _lznv_encode_cmd._command_to_execute = _LZNV_COMMAND_ENCODE
        ' Encoding.Unicode is UTF-16 little endian with no BOM, two bytes per character to match
        ' wchar_t. For example, "C:\a.txt" gives 16 bytes.
        _lznv_encode_cmd._source_file_path = System.Text.Encoding.Unicode.GetBytes(SourceFile_textBox.Text)
        ' ReDim Preserve pads with zero bytes, and those act as the terminator. A path longer than
        ' the buffer is cut off here, with no error.
        ReDim Preserve _lznv_encode_cmd._source_file_path(_LZNV_MAXPATH_ * 2) ' <Formally must be LZNV_MAXPATH
        ' wchar_t = 2 bytes
        ' char							_source_file_path[_LZNV_MAXPATH_
        ' Target File path should also account for ".lznv" or ".unlznv"
        ' extension change
        _lznv_encode_cmd._target_file_path = System.Text.Encoding.Unicode.GetBytes(TargetFile_textBox.Text)
        ReDim Preserve _lznv_encode_cmd._target_file_path(_LZNV_MAXPATH_ * 2)
        lznv_compress_error = encoder(_lznv_encode_cmd)

        ' The native return code is shown as a bare number without interpretation.
        MsgBox("LZNV Action result: " & lznv_compress_error, vbOKOnly, "Done!")

    End Sub

    Private Sub BrowseBtn_Source_Click(sender As Object, e As EventArgs) Handles BrowseBtn_Source.Click


        If (OpenFileDialog1.ShowDialog <> DialogResult.Cancel) Then

            SourceFile_textBox.Text = OpenFileDialog1.FileName
            'Setup the automatic assignment of the
            'target filename (same filename with added ".compressed" extension
            TargetFile_textBox.Text = OpenFileDialog1.FileName + ".compressed"
            'Trivial secondary processing assignment for testing decode functioalty
            Compressed_textBox.Text = TargetFile_textBox.Text
            Original_textBox.Text = TargetFile_textBox.Text + ".original"

        End If
    End Sub

    Private Sub BrowseBtn_Target_Click(sender As Object, e As EventArgs) Handles BrowseBtn_Target.Click

        If (OpenFileDialog1.ShowDialog <> DialogResult.Cancel) Then

            'Default implementation is to change the
            'encoded or decoded file output name
            TargetFile_textBox.Text = OpenFileDialog1.FileName

        End If
    End Sub

    Private Sub VisitWebsite(sender As Object, e As EventArgs) Handles LinkLabel1.LinkClicked
        ' LinkLabel derives from Label, so this cast works. Process.Start hands the text to the
        ' shell.
        System.Diagnostics.Process.Start(CType(sender, Label).Text)
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        'All the default class constructor code should be (library load, I/O initialization) put in here
        'Will be bound to the startup instance of the class in this case

        Dim lznv_load_status As String = ""
        'Implementation of LZNV SDK DLL installation verification

        Dim lz_err As Integer

        ' A bare file name goes through the Windows DLL search order, which is why a failure
        ' message shows the current directory.
        LZNV_DLL_Handle = NativeMethods.LoadLibrary(LZNV_SDK_DLL_Path)
        ' Read the error code right after the call, before any other native call can overwrite it.
        lz_err = Marshal.GetLastWin32Error()
        If (LZNV_DLL_Handle = IntPtr.Zero) Then
            lznv_load_status = ("LZNV SDK DLL not loaded [Current directory: " & Environment.NewLine & My.Computer.FileSystem.CurrentDirectory &
                  "] \nGetLastError = " & lz_err)
        Else
            lznv_load_status = "LZNV SDK DLL loaded successfuly"
        End If
        ' This runs even when the load failed, so the status text reports both steps.
        LZNV_DLL_Export_pfHandle = NativeMethods.GetProcAddress(LZNV_DLL_Handle, LZNV_DLL_Main_Function_Str)
        lz_err = Marshal.GetLastWin32Error()
        If (LZNV_DLL_Export_pfHandle = IntPtr.Zero) Then
            lznv_load_status = lznv_load_status + Environment.NewLine + "LZNV SDK DLL Main Proc could not be found"
        Else
            lznv_load_status = lznv_load_status + Environment.NewLine + "LZNV SDK DLL Main Proc was successfuly located"
        End If
        txtBoxLZNVEncode_Status.Text = lznv_load_status

    End Sub

    ''' <summary>
    ''' The handle is freed but not cleared. No delegate built from the export may be called after
    ''' this point.
    ''' </summary>
    Private Sub OnFormUnload(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'All the default Demo class (Form) unload code should be put (library unload, I/O buffer deallocation) here
        'Will be bound to the startup instance of the class

        'Implementation of LZNV DLL unloading before exiting
        If (LZNV_DLL_Handle = IntPtr.Zero) Then
            'LZNV SDK DLL pointer
            'is already NULL, no need to free its resources
            Return
        Else
            'LZNV SDK DLL is still initialized
            ' and its resources are still allocated at this point
            ' We will now make sure they are freed by forcing
            ' unload frome this Demo client process memory
            NativeMethods.FreeLibrary(LZNV_DLL_Handle)
        End If

    End Sub

    Private Sub BrowseBtn_Compressed_Click(sender As Object, e As EventArgs) Handles BrowseBtn_Compressed.Click


        If (OpenFileDialog1.ShowDialog <> DialogResult.Cancel) Then

            Compressed_textBox.Text = OpenFileDialog1.FileName
            'Setup the automatic assignment of the
            'target filename (same filename with added ".original" extension
            Original_textBox.Text = Compressed_textBox.Text + ".original"

        End If
    End Sub

    Private Sub Button_LZNVDecode_Click(sender As Object, e As EventArgs) Handles Button_LZNVDecode.Click

        Dim _lznv_decode_cmd As LZNV_File_Command_Structure
        'Configure the LZNV decode command structure presets
        If (Compressed_textBox.TextLength = 0) Or (Original_textBox.TextLength = 0) Then
            Error_MSG("No input files were specified!")
            Return
        End If
        If (LZNV_DLL_Export_pfHandle = IntPtr.Zero) Then
            Error_MSG("LZNV SDK DLL Main Proc could not be found")
            Return
        End If

        Dim decoder As LZNV_Encode_Decode_Main = Runtime.InteropServices.Marshal.GetDelegateForFunctionPointer(LZNV_DLL_Export_pfHandle, GetType(LZNV_Encode_Decode_Main))
        'Configure LZNV encode source and target file settings here

        'Callback usage is currently disabled in this Demo App
        _lznv_decode_cmd._cpu_priority_level = 3 ' above the normal CPU scheduling priority
        '(maximum Processor Time) for SDK CPU steal time.
        '1 = BELOW_NORMAL; 2 = NORMAL_PRIORITY; 3 = ABOVE_NORMAL; 4 = HIGH_PRIORITY; 5 = REALTIME_PRIORITY
        _lznv_decode_cmd._command_to_execute = _LZNV_COMMAND_DECODE
        _lznv_decode_cmd._source_file_path = System.Text.Encoding.Unicode.GetBytes(Compressed_textBox.Text)
        ReDim Preserve _lznv_decode_cmd._source_file_path(_LZNV_MAXPATH_ * 2) ' <Formally must be LZNV_MAXPATH
        ' wchar_t = 2 bytes
        ' char							_source_file_path(_LZNV_MAXPATH_
        ' Target File path should also account for ".lznv" or ".unlznv"
        ' extension change
        _lznv_decode_cmd._target_file_path = System.Text.Encoding.Unicode.GetBytes(Original_textBox.Text)
        ReDim Preserve _lznv_decode_cmd._target_file_path(_LZNV_MAXPATH_ * 2)

        Dim lznv_decode_error As Integer = decoder(_lznv_decode_cmd)

        MsgBox("LZNV Action result: " & lznv_decode_error, vbOKOnly, "Done!")

    End Sub

    ''' <summary>
    ''' One handler serves two boxes. Setting Compressed_textBox.Text here raises this event again,
    ''' and each pass rebuilds the ".original" name from the compressed name.
    ''' </summary>
    Private Sub Compressed_textBox_TextChanged(sender As Object, e As EventArgs) Handles TargetFile_textBox.TextChanged, Compressed_textBox.TextChanged
        If sender Is TargetFile_textBox Then
            Compressed_textBox.Text = TargetFile_textBox.Text
        End If
        Original_textBox.Text = Compressed_textBox.Text + ".original"

    End Sub
End Class
