''' <summary>
''' Holds the shared lookup table of the 24 regions under country code "ME". Each is keyed by "ME-"
''' plus a two-digit code with a trailing asterisk and stored as a Region of category MUNICIPALITY.
''' It is built once, when the module is first used, and callers read it directly.
''' </summary>
Public Module RegionsME

    ''' <summary>
    ''' Entries are listed by display name, not by code: Gusinje (22) sits between Danilovgrad (07)
    ''' and Herceg-Novi (08), and each code from 01 through 24 occurs once. Codes are zero-padded
    ''' text, so "ME-01*" matches Andrijevica but "ME-1*" does not, and nothing here treats a code
    ''' as a number.
    ''' </summary>
    Public ReadOnly IsoRegionsME As New Dictionary(Of String, Region) From
    {
        {"ME-01*", New Region("01*", "Andrijevica", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-02*", New Region("02*", "Bar", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-03*", New Region("03*", "Berane", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-04*", New Region("04*", "Bijelo Polje", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-05*", New Region("05*", "Budva", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-06*", New Region("06*", "Cetinje", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-07*", New Region("07*", "Danilovgrad", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-22*", New Region("22*", "Gusinje", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-08*", New Region("08*", "Herceg-Novi", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-09*", New Region("09*", "Kolašin", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-10*", New Region("10*", "Kotor", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-11*", New Region("11*", "Mojkovac", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-12*", New Region("12*", "Nikšić", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-23*", New Region("23*", "Petnjica", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-13*", New Region("13*", "Plav", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-14*", New Region("14*", "Pljevlja", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-15*", New Region("15*", "Plužine", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-16*", New Region("16*", "Podgorica", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-17*", New Region("17*", "Rožaje", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-19*", New Region("19*", "Tivat", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-24*", New Region("24*", "Tuzi", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-20*", New Region("20*", "Ulcinj", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-18*", New Region("18*", "Šavnik", "ME", ERegionCategory.MUNICIPALITY)},
        {"ME-21*", New Region("21*", "Žabljak", "ME", ERegionCategory.MUNICIPALITY)}
    }

End Module
