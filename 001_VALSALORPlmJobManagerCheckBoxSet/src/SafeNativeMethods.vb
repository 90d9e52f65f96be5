''' <summary>
''' Skips the runtime's unmanaged-code permission stack walk on each call. The caller owns the
''' icon handle returned below and must free it with DestroyIcon. The path buffer may be
''' overwritten with the file supplying the icon, so give it spare capacity.
''' </summary>
<System.Security.SuppressUnmanagedCodeSecurity()> _
Friend NotInheritable Class SafeNativeMethods

    Public Sub New()
    End Sub

    ' Summary:
    '     Retrieves the handle to the icon that is associated with the specified file.
    '
    ' Parameters:
    '   hInst:
    '     Instance handle for the application launching this function. This handle must
    '     be created by calling the System.Runtime.InteropServices.Marshal.GetHINSTANCE(System.Reflection.Module)
    '     method.
    '
    '   iconPath:
    '     A <see cref="System.Text.StringBuilder"></see> that contains the name of the file
    '     to retrieve the icon handle from.
    '
    '   index:
    '     Index to the icon to retrieve.
    '
    ' Returns:
    '     The icon handle.
    <System.Runtime.InteropServices.DllImport("shell32.dll", EntryPoint:="ExtractAssociatedIcon")> _
    Friend Shared Function ExtractAssociatedIcon(ByVal hInst As System.Runtime.InteropServices.HandleRef, ByVal iconPath As System.Text.StringBuilder, ByRef index As Integer) As System.IntPtr
    End Function

End Class ' SafeNativeMethods
