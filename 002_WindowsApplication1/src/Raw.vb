Public Class Raw

    Public Shared Function RawSerialize(ByVal anything As Object) As Byte()

        Dim rawsize As Integer = Runtime.InteropServices.Marshal.SizeOf(anything)

        Dim rawdatas As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(rawsize)

        Runtime.InteropServices.Marshal.StructureToPtr(anything, rawdatas, False)

        ' A VB array bound is the last index, so this array holds rawsize + 1 bytes. The extra
        ' trailing byte stays zero.
        Dim rawbytes(rawsize) As Byte ' agregado +1

        Runtime.InteropServices.Marshal.Copy(rawdatas, rawbytes, 0, rawsize)

        Runtime.InteropServices.Marshal.FreeHGlobal(rawdatas)

        RawSerialize = rawbytes

    End Function
    Public Shared Function RawDeserialize(ByVal rawdatas() As Byte, ByVal anytype As Type) As Object
        Dim rawsize As Integer = Runtime.InteropServices.Marshal.SizeOf(anytype)

        ' cEn la Deserialización, por la conversión de Chr 15 a byte con Microsft, en realidad
        ' frecibimos un byte ARRAY de 7 elementos y no de 6, por lo tanto hay que achicarlo.
        If rawsize > rawdatas.Length Then
            Return Nothing
        End If

        Dim buffer As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(rawsize)

        Runtime.InteropServices.Marshal.Copy(rawdatas, 0, buffer, rawsize)

        Dim retobj As Object = Runtime.InteropServices.Marshal.PtrToStructure(buffer, anytype)

        Runtime.InteropServices.Marshal.FreeHGlobal(buffer)

        RawDeserialize = retobj

    End Function


End Class
