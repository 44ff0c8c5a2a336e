Imports System.Net.NetworkInformation
Imports BrameTroData.Data.Business

''' <summary>
''' The support lists from the service's GetSupportFiles, kept as Business objects so names read
''' proper-cased and bind to combo and list boxes, and the identifiers of this machine sent with a
''' registration.
''' </summary>
Public Class SupportInfo

    Private _countries As New ArrayList
    Private _states As New ArrayList
    Private _cities As New ArrayList
    Private _categories As New ArrayList
    Private _subCategories As New ArrayList

    ''' <summary>
    ''' Keeps the reply's lists only when Ret is True. A list the reply left out (Nothing) stays
    ''' empty.
    ''' </summary>
    Public Sub LoadSupport(ByVal dv As BrameTroWebService.DataVehicle)
        If Not dv.Ret Then Exit Sub
        _countries = New ArrayList
        _states = New ArrayList
        _cities = New ArrayList
        _categories = New ArrayList
        _subCategories = New ArrayList
        If Not IsNothing(dv.Countries) Then
            For Each c As BrameTroWebService.FF_CountryInfo In dv.Countries
                _countries.Add(New FF_CountryInfo(c.CountryID, c.Country, c.CreateDate))
            Next
        End If
        If Not IsNothing(dv.States) Then
            For Each s As BrameTroWebService.FF_StateInfo In dv.States
                _states.Add(New FF_StateInfo(s.StateID, s.CountryID, s.State, s.StateLink, s.NoCity, s.CreateDate))
            Next
        End If
        If Not IsNothing(dv.Cities) Then
            For Each ct As BrameTroWebService.FF_CityInfo In dv.Cities
                _cities.Add(New FF_CityInfo(ct.CityID, ct.StateID, ct.City, ct.CityLink, ct.SplitCity, ct.CreateDate))
            Next
        End If
        If Not IsNothing(dv.Categories) Then
            For Each cg As BrameTroWebService.FF_CategoryInfo In dv.Categories
                _categories.Add(New FF_CategoryInfo(cg.CategoryID, cg.Category, cg.CreateDate))
            Next
        End If
        If Not IsNothing(dv.SubCategories) Then
            For Each sc As BrameTroWebService.FF_SubCategoryInfo In dv.SubCategories
                _subCategories.Add(New FF_SubCategoryInfo(sc.SubCategoryID, sc.CategoryID, sc.SubCategory, sc.SubCategoryLink, sc.CreateDate))
            Next
        End If
    End Sub

    Public ReadOnly Property Countries() As ArrayList
        Get
            Return _countries
        End Get
    End Property

    Public ReadOnly Property Categories() As ArrayList
        Get
            Return _categories
        End Get
    End Property

    ''' <summary>
    ''' Returns a new blank FF_CountryInfo when none matches, as SearchPackage.StateByID does.
    ''' </summary>
    Public Function CountryByID(ByVal countryID As Integer) As FF_CountryInfo
        For Each c As FF_CountryInfo In _countries
            If c.CountryID = countryID Then Return c
        Next
        Return New FF_CountryInfo
    End Function

    Public Function StatesByCountry(ByVal countryID As Integer) As ArrayList
        Dim al As New ArrayList
        For Each s As FF_StateInfo In _states
            If s.CountryID = countryID Then al.Add(s)
        Next
        Return al
    End Function

    ''' <summary>
    ''' Index 0 is an entry with CityID 0 standing for all cities (ucSearchPackage selects every
    ''' city above 0 when it is picked). Then, for each given state, one entry with CityID =
    ''' -StateID standing for the whole state when its NoCity is True (BuildSearchList takes the
    ''' state's link for it), and the state's cities.
    ''' </summary>
    Public Function CitiesByState(ByVal stateIDs As Integer()) As ArrayList
        Dim al As New ArrayList
        al.Add(New FF_CityInfo(0, 0, "All Cities", "", False, Date.MinValue))
        For Each stateID As Integer In stateIDs
            For Each s As FF_StateInfo In _states
                If s.StateID = stateID AndAlso s.NoCity Then
                    al.Add(New FF_CityInfo(-s.StateID, s.StateID, s.State, s.StateLink, False, s.CreateDate))
                End If
            Next
            For Each ct As FF_CityInfo In _cities
                If ct.StateID = stateID Then al.Add(ct)
            Next
        Next
        Return al
    End Function

    Public Function SubCategoriesByCategory(ByVal categoryID As Integer) As ArrayList
        Dim al As New ArrayList
        For Each sc As FF_SubCategoryInfo In _subCategories
            If sc.CategoryID = categoryID Then al.Add(sc)
        Next
        Return al
    End Function

    ''' <summary>
    ''' The physical address of the first interface that is not the loopback and has one, as hex
    ''' digits; "" when there is none.
    ''' </summary>
    Public Function GetMACAddress() As String
        For Each ni As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            If ni.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso ni.GetPhysicalAddress.GetAddressBytes.Length > 0 Then
                Return ni.GetPhysicalAddress.ToString
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The first processor's ProcessorId from WMI. Mono has no WMI (it throws
    ''' NotImplementedException), so there the "model name" line of /proc/cpuinfo is used, or ""
    ''' when that file is missing.
    ''' </summary>
    Public Function GetProcessorId() As String
        Try
            Dim mc As New System.Management.ManagementClass("Win32_Processor")
            For Each mo As System.Management.ManagementObject In mc.GetInstances
                Return mo.Properties("ProcessorId").Value.ToString
            Next
        Catch ex As Exception
        End Try
        If My.Computer.FileSystem.FileExists("/proc/cpuinfo") Then
            For Each line As String In System.IO.File.ReadAllLines("/proc/cpuinfo")
                If line.StartsWith("model name") Then Return line.Substring(line.IndexOf(":") + 1).Trim
            Next
        End If
        Return ""
    End Function

    Public Function GetComputerName() As String
        Return Environment.MachineName
    End Function

End Class
