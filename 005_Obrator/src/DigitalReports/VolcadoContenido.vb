Imports System.Reflection

Namespace DigitalReports

    ''' <summary>
    ''' Writes the sections of a read tachograph file into a contents listing: one group per
    ''' section, one line per value (a record's simple values joined on one line). The file's
    ''' classes are walked through their public properties, so every field they read shows.
    ''' </summary>
    Friend Class VolcadoContenido

        Private m_Rep As repListado
        ''' <summary>
        ''' Counts the sections added so far and serves as the group key of their lines. Sections
        ''' therefore keep the order of the Seccion calls, and two sections with the same name stay
        ''' apart.
        ''' </summary>
        Private m_Seccion As Integer

        Friend Sub New(ByVal rep As repListado)
            m_Rep = rep
            ' There is a single group level, the section; each line has a concept and a value.
            rep.AgregarGrupo(False)
            rep.AgregarColumna(resReports.Concepto, 2)
            rep.AgregarColumna(resReports.Valor, 6)
        End Sub

        ''' <summary>Adds a section; a failing read shows as the error's text.</summary>
        Friend Sub Seccion(ByVal nombre As String, ByVal lector As Func(Of Object))
            ' The number is taken before the read, so a section whose read fails still gets its
            ' own group.
            m_Seccion += 1
            Dim valor As Object
            Try
                valor = lector()
            Catch ex As Exception
                ' A failing read gives one line with the error text as value, and the section
                ' stops there.
                Linea(nombre, resReports.ErrorLectura, ex.Message)
                Exit Sub
            End Try
            ' The value is tried in this order: nothing, a simple value, a list, an object whose
            ' Items property is a list, and only then an object whose public properties each
            ' become one line.
            If valor Is Nothing Then
                Linea(nombre, String.Empty, resReports.SinDatos)
            ElseIf EsSimple(valor) Then
                Linea(nombre, nombre, Formatear(valor))
            ElseIf Elementos(valor) IsNot Nothing Then
                Lista(nombre, String.Empty, Elementos(valor))
            ElseIf Leer(valor, "Items") IsNot Nothing AndAlso Elementos(Leer(valor, "Items")) IsNot Nothing Then
                Lista(nombre, String.Empty, Elementos(Leer(valor, "Items")))
            Else
                For Each p As PropertyInfo In Propiedades(valor)
                    Dim v As Object = Leer(valor, p.Name)
                    If v Is Nothing OrElse EsSimple(v) Then
                        Linea(nombre, p.Name, Formatear(v))
                    ElseIf Elementos(v) IsNot Nothing Then
                        ' A list property is expanded with its name as prefix, giving concepts
                        ' such as "Records #1" and "Records #2".
                        Lista(nombre, p.Name & " ", Elementos(v))
                    Else
                        Linea(nombre, p.Name, Describir(v))
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Lines are numbered from 1 in enumeration order. An empty list still gives one no-data
        ''' line, with the prefix trimmed so "Records " shows as "Records".
        ''' </summary>
        Private Sub Lista(ByVal nombre As String, ByVal prefijo As String, ByVal lista As IEnumerable)
            Dim i As Integer = 0
            For Each item As Object In lista
                i += 1
                Linea(nombre, prefijo & "#" & i, Describir(item))
            Next
            If i = 0 Then Linea(nombre, prefijo.Trim, resReports.SinDatos)
        End Sub

        Private Sub Linea(ByVal seccion As String, ByVal concepto As String, ByVal valor As String)
            Dim fila As FilaListado = m_Rep.NuevaFila()
            fila.Agrupar(1, m_Seccion, seccion)
            fila.Valores(concepto, valor)
        End Sub

        ''' <summary>
        ''' A record on one line: its own text when its class writes one, else its simple values as
        ''' "name: value" pairs.
        ''' </summary>
        Friend Shared Function Describir(ByVal obj As Object) As String
            ' A type's own ToString wins unless the object is a list. Otherwise simple properties
            ' become pairs, and nested objects appear only if their type writes its own text. An
            ' object with A = 5 and B = "x " gives "A: 5; B: x"; one with nothing printable gives
            ' an empty string.
            If obj Is Nothing OrElse EsSimple(obj) Then Return Formatear(obj)
            Dim toStr As MethodInfo = obj.GetType.GetMethod("ToString", Type.EmptyTypes)
            If toStr IsNot Nothing AndAlso toStr.DeclaringType IsNot GetType(Object) AndAlso Elementos(obj) Is Nothing Then
                Return obj.ToString
            End If
            Dim partes As New List(Of String)
            For Each p As PropertyInfo In Propiedades(obj)
                Dim v As Object = Leer(obj, p.Name)
                If v Is Nothing OrElse Elementos(v) IsNot Nothing Then Continue For
                If EsSimple(v) Then
                    partes.Add(p.Name & ": " & Formatear(v))
                Else
                    Dim m As MethodInfo = v.GetType.GetMethod("ToString", Type.EmptyTypes)
                    If m IsNot Nothing AndAlso m.DeclaringType IsNot GetType(Object) Then partes.Add(p.Name & ": " & v.ToString)
                End If
            Next
            Return String.Join("; ", partes)
        End Function

        ''' <summary>
        ''' The records of a list: an enumerable one, or one that has Count and a default Item(index) (the
        ''' file's own collections); Nothing for anything else.
        ''' </summary>
        Private Shared Function Elementos(ByVal obj As Object) As IEnumerable
            ' Strings are IEnumerable but are not lists here; otherwise each text would be split
            ' into characters.
            If obj Is Nothing OrElse TypeOf obj Is String Then Return Nothing
            If TypeOf obj Is IEnumerable Then Return DirectCast(obj, IEnumerable)
            ' The collection's default property, whatever its name (Item, MyItem...).
            Dim item As PropertyInfo = obj.GetType.GetDefaultMembers.OfType(Of PropertyInfo).FirstOrDefault(Function(p) p.GetIndexParameters.Length = 1 AndAlso p.GetIndexParameters(0).ParameterType Is GetType(Integer))
            ' Count must be an Integer; a collection with a Long count or no Count is not treated
            ' as a list.
            Dim cuenta As Object = Leer(obj, "Count")
            If item Is Nothing OrElse Not TypeOf cuenta Is Integer Then Return Nothing
            ' The items are gathered once into a new list, so the caller walks what the collection
            ' held at this point.
            Dim lista As New List(Of Object)
            For i As Integer = 0 To CInt(cuenta) - 1
                lista.Add(item.GetValue(obj, New Object() {i}))
            Next
            Return lista
        End Function

        Private Shared Function Propiedades(ByVal obj As Object) As IEnumerable(Of PropertyInfo)
            ' Indexers and write-only properties are left out, since they cannot be read without
            ' arguments.
            Return obj.GetType.GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(Function(p) p.CanRead AndAlso p.GetIndexParameters.Length = 0)
        End Function

        Private Shared Function Leer(ByVal obj As Object, ByVal nombre As String) As Object
            Try
                ' Only a parameterless public instance property matches. A missing property or a
                ' getter that throws reads as Nothing, so no exception leaves Leer.
                Dim p As PropertyInfo = obj.GetType.GetProperty(nombre, BindingFlags.Public Or BindingFlags.Instance, Nothing, Nothing, Type.EmptyTypes, Nothing)
                If p Is Nothing Then Return Nothing
                Return p.GetValue(obj, Nothing)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Shared Function EsSimple(ByVal v As Object) As Boolean
            ' Callers check for Nothing first, as v.GetType fails on it. Byte arrays count as
            ' simple, so they print as one value instead of one line per byte.
            Dim t As Type = v.GetType
            Return t.IsPrimitive OrElse t.IsEnum OrElse TypeOf v Is String OrElse TypeOf v Is Date OrElse TypeOf v Is Decimal OrElse TypeOf v Is TimeSpan OrElse TypeOf v Is Byte()
        End Function

        Friend Shared Function Formatear(ByVal v As Object) As String
            If v Is Nothing Then Return String.Empty
            ' Dates keep their seconds and byte arrays print as hyphen-separated hex pairs. Other
            ' values are trimmed, so padded text fields lose their padding.
            If TypeOf v Is Date Then Return DirectCast(v, Date).ToString("dd/MM/yyyy HH:mm:ss")
            If TypeOf v Is Byte() Then Return BitConverter.ToString(DirectCast(v, Byte()))
            Return v.ToString.Trim
        End Function

    End Class

End Namespace
