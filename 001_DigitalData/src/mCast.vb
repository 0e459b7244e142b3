' Typed casts for items held in untyped collections; DirectCast passes Nothing through and throws
' InvalidCastException when the object is of another type.
Imports DigitalData.Dominio

Public Module mCast

    Public Function CFlota(ByVal _item As Object) As Flota
        Return DirectCast(_item, Flota)
    End Function

    Public Function CContacto(ByVal _item As Object) As Contacto
        Return DirectCast(_item, Contacto)
    End Function

    Public Function CVehiculo(ByVal _item As Object) As Vehiculo
        Return DirectCast(_item, Vehiculo)
    End Function

    Public Function CXofer(ByVal _item As Object) As Reports.Xofer
        Return DirectCast(_item, Reports.Xofer)
    End Function

End Module
