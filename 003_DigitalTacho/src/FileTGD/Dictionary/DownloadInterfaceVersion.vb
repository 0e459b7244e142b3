' Maps a two-byte marker read from a block stream to a tachograph generation kept in m_Generation,
' falling back to G1 when the marker is unrecognised.
Namespace FileTGD.Dictionary
    Public Class DownloadInterfaceVersion

#Region "Constructors"
        Public Sub New()
        End Sub
#End Region

#Region "Métodos internos"

        Friend Sub DoReadG2V2(ByVal oReader As BlockReaderStream)
            ' objecte a llegir
            Const LenBlocSignature As Integer = 2
            Dim vDatos() As Byte

            vDatos = oReader.ReadBytes(LenBlocSignature)

            ' Bytes 01 01 give G2V2, and 01 followed by any other byte gives G2. A first byte
            ' other than 1, or a read that is null or not two bytes long, gives G1.
            If vDatos IsNot Nothing AndAlso vDatos.Length = 2 Then
                If vDatos(0) = 1 Then
                    If vDatos(1) = 1 Then
                        m_Generation = eGenerationTacho.G2V2
                    Else
                        m_Generation = eGenerationTacho.G2
                    End If
                Else
                    m_Generation = eGenerationTacho.G1
                End If
            Else
                m_Generation = eGenerationTacho.G1
            End If
        End Sub

#End Region

#Region "Paramètres"
        Private m_Generation As eGenerationTacho = eGenerationTacho.UNDEFINED
#End Region

    End Class
End Namespace
