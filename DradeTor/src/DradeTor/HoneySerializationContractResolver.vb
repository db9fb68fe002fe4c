' Newtonsoft.Json contract resolver that writes only properties carrying attribute T, so one class
' can be serialized with different property sets by choosing JsonConfigAttrib or
' JsonPersistenceAttrib. For marked properties, a WLessLuminaire, Extender or Gateway instance has
' them written only while its Registered is true. The ShouldSerialize predicates run per object at
' write time, while the list of marked properties is fixed when the contract is built.
Imports System
Imports System.Collections.Generic
Imports System.Reflection
Imports Newtonsoft.Json.Serialization

Namespace DradeTor
Public Class HoneySerializationContractResolver(Of T As Attribute)
    Inherits DefaultContractResolver

    Protected Overrides Function CreateProperties(type As Type, memberSerialization As Newtonsoft.Json.MemberSerialization) As IList(Of JsonProperty)

        Dim props = MyBase.CreateProperties(type, memberSerialization)
        For Each p In props

            ' Looks up a public property by its CLR name; fields or members with no matching
            ' property get Nothing and are never written.
            Dim pi = type.GetProperty(p.UnderlyingName)

            If pi Is Nothing Then
                p.ShouldSerialize = Function(x) False
            ElseIf pi.GetCustomAttributes(GetType(T), False).Length = 0 Then
                p.ShouldSerialize = Function(x) False
            Else

                p.ShouldSerialize =
                    Function(x)
                        Dim fres As Boolean = True
                        ' Exact type comparison: subclasses of these three types fall to the Else
                        ' branch and are always written.
                        If x.GetType() Is GetType(WLessLuminaire) Then
                            Dim tempLum2 As WLessLuminaire = TryCast(x, WLessLuminaire)
                            ' After the exact type check the cast cannot yield Nothing; the empty
                            ' branch leaves fres True.
                            If tempLum2 Is Nothing Then
                            ElseIf tempLum2.Registered Then
                                fres = True
                            Else
                                fres = False
                            End If
                        ElseIf x.GetType() Is GetType(Extender) Then
                            Dim tempExt2 As Extender = TryCast(x, Extender)
                            If tempExt2 Is Nothing Then
                            ElseIf tempExt2.Registered Then
                                fres = True
                            Else
                                fres = False
                            End If
                        ElseIf x.GetType() Is GetType(Gateway) Then
                            Dim tempGw2 As Gateway = TryCast(x, Gateway)
                            If tempGw2 Is Nothing Then
                            ElseIf tempGw2.Registered Then
                                fres = True
                            Else
                                fres = False
                            End If
                        Else
                            fres = True
                        End If
                        Return fres
                    End Function

            End If
        Next

        Return props
    End Function
End Class
End Namespace
