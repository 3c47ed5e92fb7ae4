Imports Org.Veltarix.Ixletec.Utils
Namespace Global.Org.Veltarix.Ixletec.Data
    Public Module IxletecData

#Region "Structures"

        ''' <summary>
        ''' RequestType and DeliveryType select the ID_SUPPLIER_SEQ row and are sent as NChar(3) and
        ''' NChar(1).
        ''' </summary>
        Public Structure STRequestGeneralData

            Dim RequestNumber As String
            Dim EventId As Integer
            Dim RequestType As String
            Dim DeliveryType As String
            ''parameters in ILL_SYS_TRN    

            Dim MaxCost As Nullable(Of Decimal)

            Dim NeedByDate As Nullable(Of Date)

            Dim PublicationType As String
            Dim bIsLendingReq As Boolean
        End Structure


        ''' <summary>
        ''' Filled by GetSupplierMessagingData. Fields that are not found keep their prior values,
        ''' which are Nothing in a new structure.
        ''' </summary>
        Public Structure STSupplierGeneralData
            Dim SupplierCode As String
            '' It is SUPPLIER_CODE for Lending and SUPPLIER_CODE_PARENT for Borrowing.

            'parameters in ID_SUPPLIER + ID_SUPPLIER_SEQ

            Dim MessagingMethod As String
            Dim MessagingFormat As String
            Dim SupplierAccount As String
            Dim SupplierService As String

            ''' <summary>
            ''' Read from the ID_SUPPLIER column named by ID_REQ_METHOD. Never filled for method
            ''' "M".
            ''' </summary>
            Dim MessagingAddress As String
            Dim ISOServiceLevel As String

            'parameters in max_cost
            Dim MaxCost As Nullable(Of Decimal)
            'be sure that value is given in money of current Tenant
            'parameter NeedByDate
            Dim NeedByDate As Nullable(Of Date)

        End Structure

#End Region

    End Module

End Namespace
