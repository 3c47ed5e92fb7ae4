Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic

''' <summary>
''' Module containing the ISO codes for administrative divisions of IR (Iran).
''' </summary>
Public Module RegionsIR

    ''' <summary>
    ''' Dictionary of available ISO Region codes, indexed with ISO3166-2 code
    ''' </summary>
    Public ReadOnly IsoRegionsIR As Dictionary(Of String, Region) = New Dictionary(Of String, Region) _
    From {
        {"IR-32*", New Region("32*", "Alborz", "IR", ERegionCategory.PROVINCE)},
        {"IR-03", New Region("03", "Ardabīl", "IR", ERegionCategory.PROVINCE)},
        {"IR-06", New Region("06", "Būshehr", "IR", ERegionCategory.PROVINCE)},
        {"IR-08", New Region("08", "Chahār Maḩāl va Bakhtīārī", "IR", ERegionCategory.PROVINCE)},
        {"IR-04", New Region("04", "Eşfahān", "IR", ERegionCategory.PROVINCE)},
        {"IR-14", New Region("14", "Fārs", "IR", ERegionCategory.PROVINCE)},
        {"IR-27*", New Region("27*", "Golestān", "IR", ERegionCategory.PROVINCE)},
        {"IR-19", New Region("19", "Gīlān", "IR", ERegionCategory.PROVINCE)},
        {"IR-24", New Region("24", "Hamadān", "IR", ERegionCategory.PROVINCE)},
        {"IR-23", New Region("23", "Hormozgān", "IR", ERegionCategory.PROVINCE)},
        {"IR-15", New Region("15", "Kermān", "IR", ERegionCategory.PROVINCE)},
        {"IR-17", New Region("17", "Kermānshāh", "IR", ERegionCategory.PROVINCE)},
        {"IR-29*", New Region("29*", "Khorāsān-e Jonūbī", "IR", ERegionCategory.PROVINCE)},
        {"IR-30*", New Region("30*", "Khorāsān-e Raẕavī", "IR", ERegionCategory.PROVINCE)},
        {"IR-31*", New Region("31*", "Khorāsān-e Shomālī", "IR", ERegionCategory.PROVINCE)},
        {"IR-10", New Region("10", "Khūzestān", "IR", ERegionCategory.PROVINCE)},
        {"IR-18", New Region("18", "Kohgīlūyeh va Bowyer Aḩmad", "IR", ERegionCategory.PROVINCE)},
        {"IR-16", New Region("16", "Kordestān", "IR", ERegionCategory.PROVINCE)},
        {"IR-20", New Region("20", "Lorestān", "IR", ERegionCategory.PROVINCE)},
        {"IR-22", New Region("22", "Markazī", "IR", ERegionCategory.PROVINCE)},
        {"IR-21", New Region("21", "Māzandarān", "IR", ERegionCategory.PROVINCE)},
        {"IR-28*", New Region("28*", "Qazvīn", "IR", ERegionCategory.PROVINCE)},
        {"IR-26*", New Region("26*", "Qom", "IR", ERegionCategory.PROVINCE)},
        {"IR-12", New Region("12", "Semnān", "IR", ERegionCategory.PROVINCE)},
        {"IR-13", New Region("13", "Sīstān va Balūchestān", "IR", ERegionCategory.PROVINCE)},
        {"IR-07", New Region("07", "Tehrān", "IR", ERegionCategory.PROVINCE)},
        {"IR-25", New Region("25", "Yazd", "IR", ERegionCategory.PROVINCE)},
        {"IR-11", New Region("11", "Zanjān", "IR", ERegionCategory.PROVINCE)},
        {"IR-02", New Region("02", "Āz̄ārbāyjān-e Ghārbī", "IR", ERegionCategory.PROVINCE)},
        {"IR-01", New Region("01", "Āz̄ārbāyjān-e Shārqī", "IR", ERegionCategory.PROVINCE)},
        {"IR-05", New Region("05", "Īlām", "IR", ERegionCategory.PROVINCE)}
    }

End Module
