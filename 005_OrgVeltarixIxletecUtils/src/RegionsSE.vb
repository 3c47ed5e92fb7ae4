''' <summary>
''' Maps "SE-" keys built from letter codes to the 21 SE Region records, all of category COUNTY,
''' listed in name order.
''' </summary>
Public Module RegionsSE
    ''' <summary>
    ''' Codes are one or two letters with no asterisk, unlike the asterisked codes of RW, SB, SC,
    ''' SD, SG and SH. The bracketed numeric code appears only inside the name text, so "SE-K"
    ''' returns "Blekinge län [SE-10]" while a lookup of "SE-10" misses. A caller that needs the
    ''' numeric form has to parse it out of the name.
    ''' </summary>
    Public ReadOnly IsoRegionsSE As New Dictionary(Of String, Region) From
    {
        {"SE-K", New Region("K", "Blekinge län [SE-10]", "SE", ERegionCategory.COUNTY)},
        {"SE-W", New Region("W", "Dalarnas län [SE-20]", "SE", ERegionCategory.COUNTY)},
        {"SE-I", New Region("I", "Gotlands län [SE-09]", "SE", ERegionCategory.COUNTY)},
        {"SE-X", New Region("X", "Gävleborgs län [SE-21]", "SE", ERegionCategory.COUNTY)},
        {"SE-N", New Region("N", "Hallands län [SE-13]", "SE", ERegionCategory.COUNTY)},
        {"SE-Z", New Region("Z", "Jämtlands län [SE-23]", "SE", ERegionCategory.COUNTY)},
        {"SE-F", New Region("F", "Jönköpings län [SE-06]", "SE", ERegionCategory.COUNTY)},
        {"SE-H", New Region("H", "Kalmar län [SE-08]", "SE", ERegionCategory.COUNTY)},
        {"SE-G", New Region("G", "Kronobergs län [SE-07]", "SE", ERegionCategory.COUNTY)},
        {"SE-BD", New Region("BD", "Norrbottens län [SE-25]", "SE", ERegionCategory.COUNTY)},
        {"SE-M", New Region("M", "Skåne län [SE-12]", "SE", ERegionCategory.COUNTY)},
        {"SE-AB", New Region("AB", "Stockholms län [SE-01]", "SE", ERegionCategory.COUNTY)},
        {"SE-D", New Region("D", "Södermanlands län [SE-04]", "SE", ERegionCategory.COUNTY)},
        {"SE-C", New Region("C", "Uppsala län [SE-03]", "SE", ERegionCategory.COUNTY)},
        {"SE-S", New Region("S", "Värmlands län [SE-17]", "SE", ERegionCategory.COUNTY)},
        {"SE-AC", New Region("AC", "Västerbottens län [SE-24]", "SE", ERegionCategory.COUNTY)},
        {"SE-Y", New Region("Y", "Västernorrlands län [SE-22]", "SE", ERegionCategory.COUNTY)},
        {"SE-U", New Region("U", "Västmanlands län [SE-19]", "SE", ERegionCategory.COUNTY)},
        {"SE-O", New Region("O", "Västra Götalands län [SE-14]", "SE", ERegionCategory.COUNTY)},
        {"SE-T", New Region("T", "Örebro län [SE-18]", "SE", ERegionCategory.COUNTY)},
        {"SE-E", New Region("E", "Östergötlands län [SE-05]", "SE", ERegionCategory.COUNTY)}
    }
End Module
