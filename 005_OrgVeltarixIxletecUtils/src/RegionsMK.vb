''' <summary>
''' Holds the shared lookup table of the 80 regions under country code "MK". Each is keyed by "MK-"
''' plus a three-digit code with no trailing asterisk and stored as a Region of category
''' MUNICIPALITY. The table is built once, on first access to the module, through one Add call per
''' entry, and every caller then reads the same dictionary instance. The field is ReadOnly only as a
''' reference, so code that adds or removes entries changes the table for the whole program. Entries
''' appear in display-name order, with names beginning Č, Š or Ž placed after the Z names.
''' </summary>
Public Module RegionsMK

    ''' <summary>
    ''' Codes run from 101 to 817 and match as text, so "MK-801" returns Aerodrom while "MK-0801" or
    ''' "801" alone finds nothing. Ten display names end in " †" as part of the stored string, so
    ''' any lookup or comparison by name must include it; "Centar †" (814) is distinct from "Centar
    ''' Župa" (313). The mark cannot be derived from the code: 801 Aerodrom carries it but 802
    ''' Aračinovo does not, though both are in the 8xx range. Names hold non-ASCII letters such as č
    ''' and š, so any encoding or sorting step must handle Unicode text.
    ''' </summary>
    Public ReadOnly IsoRegionsMK As New Dictionary(Of String, Region) From
    {
        {"MK-801", New Region("801", "Aerodrom †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-802", New Region("802", "Aračinovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-201", New Region("201", "Berovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-501", New Region("501", "Bitola", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-401", New Region("401", "Bogdanci", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-601", New Region("601", "Bogovinje", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-402", New Region("402", "Bosilovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-602", New Region("602", "Brvenica", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-803", New Region("803", "Butel †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-313", New Region("313", "Centar Župa", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-814", New Region("814", "Centar †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-303", New Region("303", "Debar", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-304", New Region("304", "Debrca", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-203", New Region("203", "Delčevo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-502", New Region("502", "Demir Hisar", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-103", New Region("103", "Demir Kapija", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-406", New Region("406", "Dojran", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-503", New Region("503", "Dolneni", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-804", New Region("804", "Gazi Baba †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-405", New Region("405", "Gevgelija", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-805", New Region("805", "Gjorče Petrov †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-604", New Region("604", "Gostivar", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-102", New Region("102", "Gradsko", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-807", New Region("807", "Ilinden", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-606", New Region("606", "Jegunovce", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-205", New Region("205", "Karbinci", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-808", New Region("808", "Karpoš †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-104", New Region("104", "Kavadarci", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-809", New Region("809", "Kisela Voda †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-307", New Region("307", "Kičevo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-407", New Region("407", "Konče", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-206", New Region("206", "Kočani", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-701", New Region("701", "Kratovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-702", New Region("702", "Kriva Palanka", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-504", New Region("504", "Krivogaštani", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-505", New Region("505", "Kruševo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-703", New Region("703", "Kumanovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-704", New Region("704", "Lipkovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-105", New Region("105", "Lozovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-207", New Region("207", "Makedonska Kamenica", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-308", New Region("308", "Makedonski Brod", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-607", New Region("607", "Mavrovo i Rostuše", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-506", New Region("506", "Mogila", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-106", New Region("106", "Negotino", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-507", New Region("507", "Novaci", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-408", New Region("408", "Novo Selo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-310", New Region("310", "Ohrid", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-208", New Region("208", "Pehčevo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-810", New Region("810", "Petrovec", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-311", New Region("311", "Plasnica", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-508", New Region("508", "Prilep", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-209", New Region("209", "Probištip", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-409", New Region("409", "Radoviš", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-705", New Region("705", "Rankovce", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-509", New Region("509", "Resen", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-107", New Region("107", "Rosoman", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-811", New Region("811", "Saraj †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-812", New Region("812", "Sopište", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-706", New Region("706", "Staro Nagoričane", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-312", New Region("312", "Struga", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-410", New Region("410", "Strumica", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-813", New Region("813", "Studeničani", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-108", New Region("108", "Sveti Nikole", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-608", New Region("608", "Tearce", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-609", New Region("609", "Tetovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-403", New Region("403", "Valandovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-404", New Region("404", "Vasilevo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-101", New Region("101", "Veles", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-301", New Region("301", "Vevčani", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-202", New Region("202", "Vinica", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-603", New Region("603", "Vrapčište", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-806", New Region("806", "Zelenikovo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-204", New Region("204", "Zrnovci", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-815", New Region("815", "Čair †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-109", New Region("109", "Čaška", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-210", New Region("210", "Češinovo-Obleševo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-816", New Region("816", "Čučer-Sandevo", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-211", New Region("211", "Štip", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-817", New Region("817", "Šuto Orizari †", "MK", ERegionCategory.MUNICIPALITY)},
        {"MK-605", New Region("605", "Želino", "MK", ERegionCategory.MUNICIPALITY)}
    }

End Module
