' Maps "BF-" plus each Region's code to the Burkina Faso entries in one flat dictionary with two
' categories: 13 REGION entries coded "01*" to "13*" and 45 PROVINCE entries with three-letter
' codes plus "*". Every code here ends in the asterisk, so "BF-01*" finds Boucle du Mouhoun, while
' "BF-01" and "BF-1*" miss. The table is filled through Add before the field is first read, so a
' duplicate key would fail there with ArgumentException before any lookup runs.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Linq


''' <summary>
''' Regions and provinces are interleaved by display name, for instance "BF-01*" Boucle du Mouhoun
''' sits between "BF-BAZ*" and "BF-BGR*", so selecting one category means filtering on it rather
''' than taking a contiguous run. No entry records which region a province lies in, since each
''' Region is constructed only from code, name, country and category. A numeric code shows a REGION
''' and a three-letter code a PROVINCE, but nothing here enforces that rule for new entries.
''' </summary>
Public Module RegionsBF
    ''' <summary>
    ''' Accented names sort after plain letters in this listing, which is why Kénédougou follows
    ''' Kourwéogo, Léraba follows Loroum and Séno follows Sud-Ouest. Lookups ignore that order
    ''' because they match the key string ordinally and case-sensitively. A missing key makes the
    ''' indexer throw KeyNotFoundException, while TryGetValue returns False and leaves the output
    ''' Nothing.
    ''' </summary>
    Public ReadOnly IsoRegionsBF As New Dictionary(Of String, Region) From {
        {"BF-BAL*", New Region("BAL*", "Balé", "BF", ERegionCategory.PROVINCE)},
        {"BF-BAM*", New Region("BAM*", "Bam", "BF", ERegionCategory.PROVINCE)},
        {"BF-BAN*", New Region("BAN*", "Banwa", "BF", ERegionCategory.PROVINCE)},
        {"BF-BAZ*", New Region("BAZ*", "Bazèga", "BF", ERegionCategory.PROVINCE)},
        {"BF-01*", New Region("01*", "Boucle du Mouhoun", "BF", ERegionCategory.REGION)},
        {"BF-BGR*", New Region("BGR*", "Bougouriba", "BF", ERegionCategory.PROVINCE)},
        {"BF-BLG*", New Region("BLG*", "Boulgou", "BF", ERegionCategory.PROVINCE)},
        {"BF-BLK*", New Region("BLK*", "Boulkiemdé", "BF", ERegionCategory.PROVINCE)},
        {"BF-02*", New Region("02*", "Cascades", "BF", ERegionCategory.REGION)},
        {"BF-03*", New Region("03*", "Centre", "BF", ERegionCategory.REGION)},
        {"BF-04*", New Region("04*", "Centre-Est", "BF", ERegionCategory.REGION)},
        {"BF-05*", New Region("05*", "Centre-Nord", "BF", ERegionCategory.REGION)},
        {"BF-06*", New Region("06*", "Centre-Ouest", "BF", ERegionCategory.REGION)},
        {"BF-07*", New Region("07*", "Centre-Sud", "BF", ERegionCategory.REGION)},
        {"BF-COM*", New Region("COM*", "Comoé", "BF", ERegionCategory.PROVINCE)},
        {"BF-08*", New Region("08*", "Est", "BF", ERegionCategory.REGION)},
        {"BF-GAN*", New Region("GAN*", "Ganzourgou", "BF", ERegionCategory.PROVINCE)},
        {"BF-GNA*", New Region("GNA*", "Gnagna", "BF", ERegionCategory.PROVINCE)},
        {"BF-GOU*", New Region("GOU*", "Gourma", "BF", ERegionCategory.PROVINCE)},
        {"BF-09*", New Region("09*", "Hauts-Bassins", "BF", ERegionCategory.REGION)},
        {"BF-HOU*", New Region("HOU*", "Houet", "BF", ERegionCategory.PROVINCE)},
        {"BF-IOB*", New Region("IOB*", "Ioba", "BF", ERegionCategory.PROVINCE)},
        {"BF-KAD*", New Region("KAD*", "Kadiogo", "BF", ERegionCategory.PROVINCE)},
        {"BF-KMD*", New Region("KMD*", "Komondjari", "BF", ERegionCategory.PROVINCE)},
        {"BF-KMP*", New Region("KMP*", "Kompienga", "BF", ERegionCategory.PROVINCE)},
        {"BF-KOS*", New Region("KOS*", "Kossi", "BF", ERegionCategory.PROVINCE)},
        {"BF-KOP*", New Region("KOP*", "Koulpélogo", "BF", ERegionCategory.PROVINCE)},
        {"BF-KOT*", New Region("KOT*", "Kouritenga", "BF", ERegionCategory.PROVINCE)},
        {"BF-KOW*", New Region("KOW*", "Kourwéogo", "BF", ERegionCategory.PROVINCE)},
        {"BF-KEN*", New Region("KEN*", "Kénédougou", "BF", ERegionCategory.PROVINCE)},
        {"BF-LOR*", New Region("LOR*", "Loroum", "BF", ERegionCategory.PROVINCE)},
        {"BF-LER*", New Region("LER*", "Léraba", "BF", ERegionCategory.PROVINCE)},
        {"BF-MOU*", New Region("MOU*", "Mouhoun", "BF", ERegionCategory.PROVINCE)},
        {"BF-NAO*", New Region("NAO*", "Nahouri", "BF", ERegionCategory.PROVINCE)},
        {"BF-NAM*", New Region("NAM*", "Namentenga", "BF", ERegionCategory.PROVINCE)},
        {"BF-NAY*", New Region("NAY*", "Nayala", "BF", ERegionCategory.PROVINCE)},
        {"BF-10*", New Region("10*", "Nord", "BF", ERegionCategory.REGION)},
        {"BF-NOU*", New Region("NOU*", "Noumbiel", "BF", ERegionCategory.PROVINCE)},
        {"BF-OUB*", New Region("OUB*", "Oubritenga", "BF", ERegionCategory.PROVINCE)},
        {"BF-OUD*", New Region("OUD*", "Oudalan", "BF", ERegionCategory.PROVINCE)},
        {"BF-PAS*", New Region("PAS*", "Passoré", "BF", ERegionCategory.PROVINCE)},
        {"BF-11*", New Region("11*", "Plateau-Central", "BF", ERegionCategory.REGION)},
        {"BF-PON*", New Region("PON*", "Poni", "BF", ERegionCategory.PROVINCE)},
        {"BF-12*", New Region("12*", "Sahel", "BF", ERegionCategory.REGION)},
        {"BF-SNG*", New Region("SNG*", "Sanguié", "BF", ERegionCategory.PROVINCE)},
        {"BF-SMT*", New Region("SMT*", "Sanmatenga", "BF", ERegionCategory.PROVINCE)},
        {"BF-SIS*", New Region("SIS*", "Sissili", "BF", ERegionCategory.PROVINCE)},
        {"BF-SOM*", New Region("SOM*", "Soum", "BF", ERegionCategory.PROVINCE)},
        {"BF-SOR*", New Region("SOR*", "Sourou", "BF", ERegionCategory.PROVINCE)},
        {"BF-13*", New Region("13*", "Sud-Ouest", "BF", ERegionCategory.REGION)},
        {"BF-SEN*", New Region("SEN*", "Séno", "BF", ERegionCategory.PROVINCE)},
        {"BF-TAP*", New Region("TAP*", "Tapoa", "BF", ERegionCategory.PROVINCE)},
        {"BF-TUI*", New Region("TUI*", "Tuy", "BF", ERegionCategory.PROVINCE)},
        {"BF-YAG*", New Region("YAG*", "Yagha", "BF", ERegionCategory.PROVINCE)},
        {"BF-YAT*", New Region("YAT*", "Yatenga", "BF", ERegionCategory.PROVINCE)},
        {"BF-ZIR*", New Region("ZIR*", "Ziro", "BF", ERegionCategory.PROVINCE)},
        {"BF-ZON*", New Region("ZON*", "Zondoma", "BF", ERegionCategory.PROVINCE)},
        {"BF-ZOU*", New Region("ZOU*", "Zoundwéogo", "BF", ERegionCategory.PROVINCE)}
    }
End Module
