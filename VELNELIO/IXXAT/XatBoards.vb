' Holds GUID strings, one for each kind of CAN interface board. A board-type argument is built
' from one of them, as FindBoard does with New Guid.
Imports System

Namespace IXXAT
''' <summary>
''' Friend scope limits these constants to this assembly. They are strings rather than Guid values
''' so they can be Const, and callers must parse them with New Guid.
''' </summary>
Friend Class XatBoards

    ''' <summary>
    ''' This first group, without the _VCI3 suffix, uses GUIDs whose later groups are all zeros.
    ''' Each name must keep the exact text, because only the parsed GUID identifies the board.
    ''' </summary>
    Public Const XAT_IPCI165 As String = "{01010000-0000-0000-0000-000000000000}"
    Public Const XAT_IPCI320 As String = "{01010100-0000-0000-0000-000000000000}"
    Public Const XAT_PCI03_PASSIV As String = "{00013200-0000-0000-0000-000000000000}"
    Public Const XAT_IPCI165_PCI As String = "{01020600-0000-0000-0000-000000000000}"
    Public Const XAT_IPCI320_PCI As String = "{01020700-0000-0000-0000-000000000000}"
    Public Const XAT_IPCIXC_PCI As String = "{01021500-0000-0000-0000-000000000000}"
    Public Const XAT_PCI04_PCI As String = "{00020E00-0000-0000-0000-000000000000}"
    Public Const XAT_CANDY_LITE As String = "{00030B00-0000-0000-0000-000000000000}"
    Public Const XAT_TINCAN320 As String = "{01040300-0000-0000-0000-000000000000}"
    Public Const XAT_TINCAN161 As String = "{01041200-0000-0000-0000-000000000000}"
    Public Const XAT_USB2CAN As String = "{01050A00-0000-0000-0000-000000000000}"
    Public Const XAT_USB2CAN_COMPACT As String = "{01050F00-0000-0000-0000-000000000000}"
    Public Const XAT_USB2CANII As String = "{01051300-0000-0000-0000-000000000000}"
    Public Const XAT_CAN_AT_NET_II As String = "{01061600-0000-0000-0000-000000000000}"
    ''' <summary>
    ''' Entries with the _VCI3 suffix are separate GUIDs from the entries of the same board name
    ''' above, so choosing the wrong one of the pair selects a different board type.
    ''' </summary>
    Public Const XAT_PCI04_PCI_VCI3 As String = "{E7752D2E-28A3-4318-AF0C-02C756FBC25A}"
    Public Const XAT_PCI04_104_VCI3 As String = "{0D2F015D-984E-4E95-86A0-C9AF51132FA6}"
    ''' <summary>
    ''' Some strings mix upper- and lower-case hex digits. Guid parsing ignores case, so both forms
    ''' give the same value.
    ''' </summary>
    Public Const XAT_CANIB100_PCIE_VCI3 As String = "{1448FCFF-73DC-478a-B60D-058E374417C8}"
    Public Const XAT_CANIB300_PCI_VCI3 As String = "{2F7B75C6-A3F0-4F0B-94C7-010B663B7E5A}"
    Public Const XAT_CANIB500_PCIE_VCI3 As String = "{84A67EBC-2C6D-4B9B-A75F-768F638A4669}"
    Public Const XAT_CANIB700_PCI_VCI3 As String = "{89545925-7FE7-4353-98F6-65156A47B27A}"
    Public Const XAT_IPCI165_PCI_VCI3 As String = "{1E28CE42-10AB-41A8-BF00-4DA611AB05FF}"
    Public Const XAT_IPCI165_ISA_VCI3 As String = "{9D9AFCE2-C3FA-42b1-8325-E8760816F16C}"
    Public Const XAT_IPCI320_PCI_VCI3 As String = "{78B139E9-503A-47A8-B671-B2FC29444717}"
    Public Const XAT_IPCI320_104_VCI3 As String = "{9BDA0CEA-B706-44EF-A453-8208667EB436}"
    Public Const XAT_IPCIXC_PCI_VCI3 As String = "{789CE2B8-814B-48A9-816A-C2E7C1E7D731}"
    Public Const XAT_IPCIXC_PCIE_VCI3 As String = "{A196624D-DCC4-41b1-819B-16FFA1125589}"
    Public Const XAT_TINCAN320_VCI3 As String = "{5A56027D-3D41-4A82-9821-F4E46FA26F0B}"
    Public Const XAT_TINCAN161_VCI3 As String = "{23E89775-1F7A-4CCE-90B9-E7182952DB35}"
    Public Const XAT_CANBLUE_VCI3 As String = "{021AAC76-B2FA-4909-BEB1-67D6C2283359}"
    Public Const XAT_CANBLUE2_VCI3 As String = "{321C186D-F9D6-499c-89E0-A9DA5261BA0B}"
    Public Const XAT_USB2CAN_COMPACT_VCI3 As String = "{853857B3-0B08-454C-93FB-2D166B72A5AA}"
    Public Const XAT_USB2CANII_VCI3 As String = "{13942C1E-CD73-4B7A-978B-8C2CD0B48394}"
    Public Const XAT_CAN_AT_NET_II_VCI3 As String = "{97C04C74-FA6D-439D-9E32-359486385607}"
    Public Const XAT_CANIB200_PCIE_VCI3 As String = "{3624894F-2F83-49d4-A874-8DB120AB5913}"
    Public Const XAT_CANIB400_PCI_VCI3 As String = "{6082B7B5-B305-45FC-A3A2-7F97C9F92865}"
    Public Const XAT_CANIB600_PCIE_VCI3 As String = "{07797568-2F25-491A-862D-9254BFEBF2CD}"
    Public Const XAT_CANIB800_PCI_VCI3 As String = "{CCD3C223-435F-4975-8317-0D29B0102B83}"
    ''' <summary>
    ''' CANopenAPI.FindBoard uses this entry. Changing or removing it changes which board that
    ''' method opens.
    ''' </summary>
    Public Const XAT_USB2CANV2_VCI3 As String = "{2219F6A0-732A-4750-B66F-0AE731FB40E1}"
    ''' <summary>
    ''' The last entry. A new constant can go anywhere in the class, since callers reference
    ''' constants by name only.
    ''' </summary>
    Public Const XAT_USB2CANFD_VCI3 As String = "{B9AAAF39-B9B9-4850-9402-7D8250C7B88F}"

End Class
End Namespace
