Imports System.Runtime.Serialization

''' <summary>
''' Typprüfung für den BinaryFormatter beim Lesen einer gewählten Datensicherung (Datenintegration,
''' Wiederherstellung) und der Einstellungen im Datenordner, in den eine Wiederherstellung sie kopiert:
''' zugelassen sind nur die eigenen Strukturen DSA1, Einstellungen1, Kundendaten1 und Urkkonfig1 (die
''' einfachen Typen ihrer Felder liest der BinaryFormatter ohne den Binder); jeder andere Typ in der
''' Datei bricht das Lesen ab.
''' </summary>
Public Class ClsDatensicherung_Binder
    Inherits SerializationBinder

    Private Shared ReadOnly erlaubteTypen As Type() = {GetType(DSA1), GetType(Einstellungen1), GetType(Kundendaten1), GetType(Urkkonfig1)}

    Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
        For Each Typ As Type In erlaubteTypen
            If Typ.FullName = typeName And Typ.Assembly.GetName().Name = New Reflection.AssemblyName(assemblyName).Name Then Return Typ
        Next
        Throw New SerializationException("Unzulässiger Datentyp in der Datensicherung: " & typeName)
    End Function
End Class
