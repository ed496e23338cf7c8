' Holds one client's slip data as a fixed record. Every value is set once in the constructor and
' is exposed only through read-only properties. Missing text arguments become empty strings, the
' two integers default to 0, and a missing date becomes 1 January 2000. toJSON turns the whole
' record into a JSON string with Newtonsoft.Json, which reads those public properties.
Imports Newtonsoft.Json
Public Class clsCliente
    'esta clase debe contener los datos del cliente que se capturan en la papeleta
    Private _curp As String
    Public Sub New(Optional ByVal curp As String = Nothing, Optional ByVal nombre As String = Nothing, Optional ByVal domicilio As String = Nothing, Optional ByVal ciudad As String = Nothing, Optional ByVal pais As String = Nothing, Optional ByVal cp As String = Nothing, Optional ByVal telefono As String = Nothing, Optional ByVal email As String = Nothing, Optional ByVal sucursal As String = Nothing, Optional ByVal fotos As String = Nothing, Optional ByVal gracia As Integer = 0, Optional ByVal oficial As Integer = 0, Optional ByVal fecha As Object = Nothing)
        '---datos capturados en la papeleta---
        _curp = If(curp Is Nothing, "", curp)
        _nombre = If(nombre Is Nothing, "", nombre)
        _domicilio = If(domicilio Is Nothing, "", domicilio)
        _ciudad = If(ciudad Is Nothing, "", ciudad)
        _pais = If(pais Is Nothing, "", pais)
        _cp = If(cp Is Nothing, "", cp)
        _telefono = If(telefono Is Nothing, "", telefono)
        _email = If(email Is Nothing, "", email)
        _sucursal = If(sucursal Is Nothing, "", sucursal)
        _fotos = If(fotos Is Nothing, "", fotos)
        _gracia = gracia
        _oficial = oficial
        ' fecha arrives as Object and is converted to DateTime when it is assigned to _fecha. A
        ' DateTime or a parseable date string works, such as the default "2000-01-01", which
        ' becomes midnight on 1 January 2000; any other value throws while the object is being
        ' built.
        _fecha = If(fecha Is Nothing, "2000-01-01", fecha)
    End Sub
    Public Function initWithCurp(ByVal curp As String) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' No return type is declared, so callers receive the serialized String typed as Object.
    ''' </summary>
    Public Function toJSON()
        'generar un objeto json que represente al cliente
        Dim json As String
        ' Only the public properties are written, one key per property name. With default
        ' arguments the output includes "gracia":0, "oficial":"0" and
        ' "fecha":"2000-01-01T00:00:00".
        json = JsonConvert.SerializeObject(Me)
        Return json
    End Function
    '---PROPIEDADES---
    Public ReadOnly Property curp As String
        Get
            Return _curp
        End Get
    End Property
    Private _nombre As String
    Public ReadOnly Property nombre As String
        Get
            Return _nombre
        End Get
    End Property
    Private _domicilio As String
    Public ReadOnly Property domicilio As String
        Get
            Return _domicilio
        End Get
    End Property
    Private _ciudad As String
    Public ReadOnly Property ciudad As String
        Get
            Return _ciudad
        End Get
    End Property
    Private _pais As String
    Public ReadOnly Property pais As String
        Get
            Return _pais
        End Get
    End Property
    Private _cp As String
    Public ReadOnly Property cp As String
        Get
            Return _cp
        End Get
    End Property
    Private _telefono As String
    Public ReadOnly Property telefono As String
        Get
            Return _telefono
        End Get
    End Property
    Private _email As String
    Public ReadOnly Property email As String
        Get
            Return _email
        End Get
    End Property
    Private _sucursal As String
    Public ReadOnly Property sucursal As String
        Get
            Return _sucursal
        End Get
    End Property
    Private _fotos As String
    Public ReadOnly Property fotos As String
        Get
            Return _fotos
        End Get
    End Property
    Private _gracia As Integer
    Public ReadOnly Property gracia As Integer
        Get
            Return _gracia
        End Get
    End Property
    Private _oficial As Integer
    ''' <summary>
    ''' The Integer field is returned as its text, so the JSON shows this value quoted, for example
    ''' 0 becomes "0", while gracia stays a number.
    ''' </summary>
    Public ReadOnly Property oficial As String
        Get
            Return _oficial
        End Get
    End Property
    Private _fecha As DateTime
    Public ReadOnly Property fecha As DateTime
        Get
            Return _fecha
        End Get
    End Property
End Class
