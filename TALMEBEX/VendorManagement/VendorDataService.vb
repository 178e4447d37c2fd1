Imports TALMEBEX.VendorManagement.DataModule.Interface.BusinessEntities

Namespace VendorManagement.DataModule

    ''' <summary>
    ''' The opened vendor's data and the office's EBT settings, read from and written to the data
    ''' file that stands in for the agency database.
    ''' </summary>
    Public Class VendorDataService

        Private Shared ReadOnly AdjustmentFields() As String = {"ID", "Description", "ApprovedIn", "ApprovedStfpID",
            "SentDt", "SentFileNm", "AdjAmount", "MRCCd", "CardNr", "Memo", "Type", "AdjustmentType", "OrigMRCCd",
            "OrigSysTraceAuditNr", "OrigDtTime", "OrigAcqInstId", "TraceNr", "Comment", "ManualCloseDt",
            "PaymentEffectiveDt", "ModifiedUserName", "LocalModifiedDate"}

        Private ReadOnly _path As String
        Private ReadOnly _vendor As XElement

        ''' <summary>The whole data file, which the controller services read too.</summary>
        Public ReadOnly Property Data As XElement
        Public ReadOnly Property DataRSR As New cVendorRSRDatasetEntity

        ''' <summary>Opens the vendor of the given id, or the file's first vendor when none is given.</summary>
        Public Sub New(ByVal path As String, ByVal vendorId As String)
            _path = path
            Data = XElement.Load(path)
            _vendor = Data.<Vendor>.First(Function(v) String.IsNullOrEmpty(vendorId) OrElse New Guid(v.@ID) = New Guid(vendorId))
            Dim vendor As New cRSRVendor With {.ID = New Guid(_vendor.@ID), .LA_ID = New Guid(_vendor.@LA_ID)}
            For Each element As XElement In _vendor.<Adjustment>
                Dim adjustment As cVendorAdjustment = Read(element, New cVendorAdjustment(False, vendor.ID, IsEbtFoodDelivery, IsOnlineEBT), AdjustmentFields)
                For Each d5 As XElement In element.<ARFD5>
                    adjustment.cARFD5AdjustmentList.Add(Read(d5, New cARFD5Adjustment, "FileNm", "AdjustAmt"))
                Next
                vendor.cVendorAdjustmentList.Add(adjustment)
            Next
            For Each element As XElement In _vendor.<ARF>
                Dim arf As cARF = Read(element, New cARF, "ID", "VendorAdj_ID")
                For Each d4 As XElement In element.<ARFD4>
                    arf.cARFD4List.Add(Read(d4, New cARFD4, "ID", "IncludeVenAdjIn"))
                Next
                vendor.cARFList.Add(arf)
            Next
            DataRSR.cRSRVendorList.Add(vendor)
        End Sub

        Public ReadOnly Property VendorRSR As cRSRVendor
            Get
                Return DataRSR.cRSRVendorList(0)
            End Get
        End Property

        Public ReadOnly Property IsEbtFoodDelivery As Boolean
            Get
                Return CBool(Data.<Office>.@IsEbtFoodDelivery)
            End Get
        End Property

        ''' <summary>The office's online-EBT setting; Nothing where the office has none.</summary>
        Public ReadOnly Property IsOnlineEBT As Boolean?
            Get
                Dim setting As String = Data.<Office>.@IsOnlineEBT
                If setting Is Nothing Then Return Nothing
                Return CBool(setting)
            End Get
        End Property

        ''' <summary>
        ''' Writes the vendor's adjustments (added, changed and deleted) and the links of its ARF
        ''' records to the file. An added or changed adjustment is stamped with the user and the time.
        ''' </summary>
        Public Sub Save(ByVal userName As String)
            For Each deleted As cVendorAdjustment In VendorRSR.cVendorAdjustmentDeletedList
                Find(_vendor, "Adjustment", deleted.ID)?.Remove()
            Next
            VendorRSR.cVendorAdjustmentDeletedList.Clear()
            For Each adjustment As cVendorAdjustment In VendorRSR.cVendorAdjustmentList
                Dim element As XElement = Find(_vendor, "Adjustment", adjustment.ID)
                If element Is Nothing Then
                    element = New XElement("Adjustment")
                    _vendor.Add(element)
                End If
                Dim before As String = String.Join(" ", element.Attributes())
                Write(element, adjustment, AdjustmentFields)
                If String.Join(" ", element.Attributes()) <> before Then
                    adjustment.ModifiedUserName = userName
                    adjustment.LocalModifiedDate = Date.Now
                    Write(element, adjustment, "ModifiedUserName", "LocalModifiedDate")
                End If
                adjustment.isNew = False
            Next
            For Each arf As cARF In VendorRSR.cARFList
                Dim element As XElement = Find(_vendor, "ARF", arf.ID)
                Write(element, arf, "VendorAdj_ID")
                For Each d4 As cARFD4 In arf.cARFD4List
                    Write(Find(element, "ARFD4", d4.ID), d4, "IncludeVenAdjIn")
                Next
            Next
            Data.Save(_path)
        End Sub

        Private Shared Function Find(ByVal parent As XElement, ByVal name As String, ByVal id As Guid) As XElement
            Return parent.Elements(name).FirstOrDefault(Function(e) New Guid(e.@ID) = id)
        End Function

        ''' <summary>Sets the named properties from the element's attributes of the same names.</summary>
        Private Shared Function Read(Of T)(ByVal element As XElement, ByVal item As T, ByVal ParamArray names() As String) As T
            For Each name As String In names
                Dim value As XAttribute = element.Attribute(name)
                If value IsNot Nothing Then
                    Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(item)(name)
                    prop.SetValue(item, prop.Converter.ConvertFromInvariantString(value.Value))
                End If
            Next
            Return item
        End Function

        ''' <summary>Sets the element's attributes from the named properties; an empty property drops its attribute.</summary>
        Private Shared Sub Write(ByVal element As XElement, ByVal item As Object, ByVal ParamArray names() As String)
            For Each name As String In names
                Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(item)(name)
                Dim value As Object = prop.GetValue(item)
                element.SetAttributeValue(name, If(value Is Nothing, Nothing, prop.Converter.ConvertToInvariantString(value)))
            Next
        End Sub

    End Class

End Namespace
