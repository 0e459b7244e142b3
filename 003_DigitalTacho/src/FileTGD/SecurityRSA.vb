Imports System.Security.Cryptography
Imports System.Security

Namespace FileTGD

	''' <summary>
	''' Checks a two-level certificate chain (European root key, then CA, then card), then checks
	''' data signatures with the card key.
	''' </summary>
	Friend Class SecurityRSA

		''' <summary>
		''' Field sizes: 8-byte CAR, 128-byte (1024-bit) modulus, 8-byte big-endian exponent.
		''' </summary>
		Private Class CertificationPK

			Public CAR As Byte()
			Public Modulus As Byte()
			Public Exponent As Byte()

			Public Sub New()
				CAR = New Byte(7) {}
				Modulus = New Byte(127) {}
				Exponent = New Byte(7) {}

			End Sub
		End Class

		Private m_EuroPK As CertificationPK
		Private m_CertPK As CertificationPK


		Friend Sub New()
			' Inicializar array de famosa Clave Pública de Europa 
			m_EuroPK = New CertificationPK
			With m_EuroPK
				.CAR = New Byte(7) {&HFD, &H45, &H43, &H20, &H0, &HFF, &HFF, 1}
				' Placeholder: modulus of the European root public key (128 bytes)
				.Modulus = New Byte(127) {}
				' Read as a big-endian number this is 0x010001 = 65537.
				.Exponent = New Byte(7) {0, 0, 0, 0, 0, &H1, 0, 1}
			End With

		End Sub


		''' <summary>
		''' Call only after CheckCertificates returned True. Otherwise m_CertPK is Nothing and the
		''' result is False. errorHash is written only on a hash mismatch, never on the early
		''' returns.
		''' </summary>
		Friend Sub CheckSignature(ByVal vDatos As Byte(), ByVal vFirma As Byte(), _
		 ByRef sonIguales As Boolean, ByRef errorHash As String)

			Dim nHash As Integer
			Dim MHash As Byte()
			Dim rsaKey As RSAParameters
			Dim vDescifrado As Byte()
			Dim vCompare As Byte()

			If vFirma Is Nothing OrElse vFirma.Length <> 128 OrElse vDatos Is Nothing _
			 OrElse vDatos.Length = 0 OrElse m_CertPK Is Nothing Then

				sonIguales = False
				Return
			End If

			Dim sha1 As New System.Security.Cryptography.SHA1CryptoServiceProvider()

			' hash
			MHash = sha1.ComputeHash(vDatos)

			' comprobaciones
			nHash = MHash.Length
			If nHash < 1 Or nHash > 128 Then
				sonIguales = False : Return
			End If

			rsaKey = New RSAParameters
			rsaKey.Exponent = m_CertPK.Exponent
			rsaKey.Modulus = m_CertPK.Modulus

			' The public-key operation on the signature recovers the signed block, and the SHA-1
			' digest sits in its last nHash bytes. Example: for a 128-byte block those are bytes
			' 108 to 127.
			vDescifrado = wf_PublicOperation(rsaKey, vFirma)

			' A block no longer than the hash has nothing in front of the digest, so it is
			' rejected.
			If vDescifrado.Length <= nHash Then
				sonIguales = False : Return
			End If

			' Obtener hash resultado descifrando la firma
			ReDim vCompare(nHash - 1)
			Array.Copy(vDescifrado, vDescifrado.Length - nHash, vCompare, 0, nHash)

			' Comparar hash de la firma con el hash calculado
			sonIguales = wf_ArrayEquivalence(vCompare, MHash)

			If sonIguales = False Then
				errorHash = "DataHash:       [" & BitConverter.ToString(MHash) & "]" & vbNewLine & _
				"CalculatedHash: [" & BitConverter.ToString(vCompare) & "]"
			End If

		End Sub

		Friend Function CheckCertificates(ByVal vCertificateCA As Byte(), ByVal vCertificateCard As Byte()) As Boolean

			' Cleared first so that a failed check never leaves an earlier card key usable by
			' CheckSignature.
			m_CertPK = Nothing

			' 194 bytes = 128 signature + 58 plain bytes + 8 CAR. Passing Nothing as either
			' argument throws.
			If vCertificateCA.Length <> 194 Then Return False
			If vCertificateCard.Length <> 194 Then Return False

			' Order matters: the CA key is recovered with the root key, and the card key only with
			' that CA key.
			Dim pkCA As CertificationPK = wf_GetCertificationPK(vCertificateCA, m_EuroPK)

			If pkCA Is Nothing Then Return False

			m_CertPK = wf_GetCertificationPK(vCertificateCard, pkCA)

			If m_CertPK Is Nothing Then Return False

			Return True

		End Function

		Private Function wf_GetCertificationPK(ByVal vCert194 As Byte(), ByVal OriginalCertificationPK As CertificationPK) As CertificationPK

			Dim vFirma As Byte()
			Dim vRemaining As Byte()
			Dim vCAR As Byte()

			Dim vDescifrado As Byte()
			Dim vDatos106 As Byte()
			Dim vDatos As Byte()
			Dim vHash As Byte()

			Dim nHashCalc As Byte()
			Dim rsaKey As RSAParameters
			Dim sha1 As System.Security.Cryptography.SHA1CryptoServiceProvider

			Dim newPK As CertificationPK

			' Inicializar bytes a calcular
			ReDim vFirma(127)     ' Firma en el certificado
			ReDim vRemaining(57)  ' 58 bytes a conjuntar con hash descifrado de la firma
			ReDim vCAR(7)         ' Número CAR

			' Rellenar bytes con datos del certificado
			Array.Copy(vCert194, 0, vFirma, 0, 128)     ' Los 128 primeros bytes de los 194 totales
			Array.Copy(vCert194, 128, vRemaining, 0, 58)  ' Los 58 restantes
			' Bytes 186 to 193 name the key that signed this certificate. They must equal the
			' signer key's CAR.
			Array.Copy(vCert194, 186, vCAR, 0, 8)    ' Numero CAR

			' Validar si Numero CAR coincide con la clave publica
			If wf_ArrayEquivalence(vCAR, OriginalCertificationPK.CAR) = False Then
				Return Nothing
			End If

			' Obtener RSA manager con la clave asociada
			rsaKey = New RSAParameters
			rsaKey.Exponent = OriginalCertificationPK.Exponent
			rsaKey.Modulus = OriginalCertificationPK.Modulus

			' Obtener el hash descifrado de la firma
			ReDim vDescifrado(127)

			vDescifrado = wf_PublicOperation(rsaKey, vFirma)

			' Primer byte 6A
			' 106 siguientes bytes son datos
			' 20 bytes hash
			' último ubyte BC
			If vDescifrado(0) <> &H6A Or vDescifrado(127) <> &HBC Then Return Nothing

			' Obtener datos de debajo de la firma
			ReDim vDatos106(105)
			ReDim vHash(19)

			Array.Copy(vDescifrado, 1, vDatos106, 0, 106)
			Array.Copy(vDescifrado, 107, vHash, 0, 20)

			' Conjuntar datos para calcular el hash
			ReDim vDatos(163)
			' The hashed content is the 106 recovered bytes followed by the 58 plain bytes, 164
			' bytes in all.
			Array.Copy(vDatos106, 0, vDatos, 0, 106)
			Array.Copy(vRemaining, 0, vDatos, 106, 58)

			' Calcular hash
			ReDim nHashCalc(19)
			sha1 = New System.Security.Cryptography.SHA1CryptoServiceProvider()
			nHashCalc = sha1.ComputeHash(vDatos)

			' Comparar hash calculado con el hash guardado en la firma para indicar que efectivamente
			' los datos del certificado y la firma son los reales
			If wf_ArrayEquivalence(nHashCalc, vHash) = False Then Return Nothing

			' Crear CertPK
			newPK = New CertificationPK
			' Offsets within the 164 bytes: 20 to 27 become this key's CAR, which the next
			' certificate's bytes 186 to 193 must match. 28 to 155 are the modulus and 156 to 163
			' the exponent.
			Array.Copy(vDatos, 28, newPK.Modulus, 0, 128)
			Array.Copy(vDatos, 156, newPK.Exponent, 0, 8)
			Array.Copy(vDatos, 20, newPK.CAR, 0, 8)

			' Resultado
			wf_GetCertificationPK = newPK

		End Function

		''' <summary>
		''' Raw RSA public operation, value ^ exponent mod modulus, all big-endian, the result padded
		''' to the modulus length. A zero modulus (no key) recovers nothing: all zero bytes.
		''' </summary>
		Private Shared Function wf_PublicOperation(ByVal _Key As RSAParameters, ByVal _Value As Byte()) As Byte()
			Dim nModulus As System.Numerics.BigInteger = wf_ToBigInteger(_Key.Modulus)
			Dim vResult(_Key.Modulus.Length - 1) As Byte
			If nModulus.IsZero Then Return vResult
			Dim vBytes As Byte() = System.Numerics.BigInteger.ModPow(wf_ToBigInteger(_Value), wf_ToBigInteger(_Key.Exponent), nModulus).ToByteArray()
			' ToByteArray is little-endian and may carry a trailing sign byte.
			For i As Integer = 0 To Math.Min(vBytes.Length, vResult.Length) - 1
				vResult(vResult.Length - 1 - i) = vBytes(i)
			Next
			Return vResult
		End Function
		Private Shared Function wf_ToBigInteger(ByVal _BigEndian As Byte()) As System.Numerics.BigInteger
			Dim vLittle(_BigEndian.Length) As Byte
			For i As Integer = 0 To _BigEndian.Length - 1
				vLittle(i) = _BigEndian(_BigEndian.Length - 1 - i)
			Next
			Return New System.Numerics.BigInteger(vLittle)
		End Function

		''' <summary>
		''' Nothing or unequal lengths give False. Two empty arrays give True.
		''' </summary>
		Private Function wf_ArrayEquivalence(ByVal vFirst As Byte(), ByVal vSecond As Byte()) As Boolean
			Dim i As Integer

			If vFirst Is Nothing OrElse vSecond Is Nothing OrElse vFirst.Length <> vSecond.Length Then
				Return False
			End If

			For i = 0 To vFirst.Length - 1
				If vFirst(i) <> vSecond(i) Then Return False
			Next

			Return True
		End Function

	End Class

End Namespace
