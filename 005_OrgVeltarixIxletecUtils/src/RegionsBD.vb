' Builds the Bangladesh subdivision table as one dictionary from "BD-" plus each Region's code to
' a Region of category DIVISION or DISTRICT. It is filled through Add before first use, so a
' repeated key would throw ArgumentException and leave the module failing on every access. Two
' code shapes coexist: the 64 districts use two-digit codes "01" to "64", each present once and
' with no suffix, while the eight divisions use one letter from "A" to "H" followed by "*".
' Callers must pad district numbers and append the asterisk for divisions: "BD-06" and "BD-A*"
' match, but "BD-6" and "BD-A" do not.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Linq


''' <summary>
''' Every division shares its display name with a district: Barisal, Chittagong, Dhaka, Khulna,
''' Mymensingh, Rajshahi, Rangpur and Sylhet each appear twice, for example "BD-B*" is the DIVISION
''' Chittagong and "BD-10" the DISTRICT Chittagong. A search by name therefore returns two
''' candidates for these eight names, and only the code or the category separates them. Each Region
''' is built from its code, name, country and category alone, so which district belongs to which
''' division is not recorded here.
''' </summary>
Public Module RegionsBD
    ''' <summary>
    ''' Entries are written in display-name order, with each division placed just before its
    ''' namesake district, so district codes appear out of numeric order, for example "BD-05"
    ''' Bagerhat precedes "BD-01" Bandarban. None of this affects key lookup, which matches the
    ''' whole string ordinally and case-sensitively, so "bd-a*" misses. Enumeration is not promised
    ''' to follow this listing, so code that needs divisions first or districts by number should
    ''' sort explicitly.
    ''' </summary>
    Public ReadOnly IsoRegionsBD As New Dictionary(Of String, Region) From {
        {"BD-05", New Region("05", "Bagerhat", "BD", ERegionCategory.DISTRICT)},
        {"BD-01", New Region("01", "Bandarban", "BD", ERegionCategory.DISTRICT)},
        {"BD-02", New Region("02", "Barguna", "BD", ERegionCategory.DISTRICT)},
        {"BD-A*", New Region("A*", "Barisal", "BD", ERegionCategory.DIVISION)},
        {"BD-06", New Region("06", "Barisal", "BD", ERegionCategory.DISTRICT)},
        {"BD-07", New Region("07", "Bhola", "BD", ERegionCategory.DISTRICT)},
        {"BD-03", New Region("03", "Bogra", "BD", ERegionCategory.DISTRICT)},
        {"BD-04", New Region("04", "Brahmanbaria", "BD", ERegionCategory.DISTRICT)},
        {"BD-09", New Region("09", "Chandpur", "BD", ERegionCategory.DISTRICT)},
        {"BD-45", New Region("45", "Chapai Nawabganj", "BD", ERegionCategory.DISTRICT)},
        {"BD-B*", New Region("B*", "Chittagong", "BD", ERegionCategory.DIVISION)},
        {"BD-10", New Region("10", "Chittagong", "BD", ERegionCategory.DISTRICT)},
        {"BD-12", New Region("12", "Chuadanga", "BD", ERegionCategory.DISTRICT)},
        {"BD-08", New Region("08", "Comilla", "BD", ERegionCategory.DISTRICT)},
        {"BD-11", New Region("11", "Cox's Bazar", "BD", ERegionCategory.DISTRICT)},
        {"BD-C*", New Region("C*", "Dhaka", "BD", ERegionCategory.DIVISION)},
        {"BD-13", New Region("13", "Dhaka", "BD", ERegionCategory.DISTRICT)},
        {"BD-14", New Region("14", "Dinajpur", "BD", ERegionCategory.DISTRICT)},
        {"BD-15", New Region("15", "Faridpur", "BD", ERegionCategory.DISTRICT)},
        {"BD-16", New Region("16", "Feni", "BD", ERegionCategory.DISTRICT)},
        {"BD-19", New Region("19", "Gaibandha", "BD", ERegionCategory.DISTRICT)},
        {"BD-18", New Region("18", "Gazipur", "BD", ERegionCategory.DISTRICT)},
        {"BD-17", New Region("17", "Gopalganj", "BD", ERegionCategory.DISTRICT)},
        {"BD-20", New Region("20", "Habiganj", "BD", ERegionCategory.DISTRICT)},
        {"BD-21", New Region("21", "Jamalpur", "BD", ERegionCategory.DISTRICT)},
        {"BD-22", New Region("22", "Jessore", "BD", ERegionCategory.DISTRICT)},
        {"BD-25", New Region("25", "Jhalakathi", "BD", ERegionCategory.DISTRICT)},
        {"BD-23", New Region("23", "Jhenaidah", "BD", ERegionCategory.DISTRICT)},
        {"BD-24", New Region("24", "Joypurhat", "BD", ERegionCategory.DISTRICT)},
        {"BD-29", New Region("29", "Khagrachhari", "BD", ERegionCategory.DISTRICT)},
        {"BD-D*", New Region("D*", "Khulna", "BD", ERegionCategory.DIVISION)},
        {"BD-27", New Region("27", "Khulna", "BD", ERegionCategory.DISTRICT)},
        {"BD-26", New Region("26", "Kishoreganj", "BD", ERegionCategory.DISTRICT)},
        {"BD-28", New Region("28", "Kurigram", "BD", ERegionCategory.DISTRICT)},
        {"BD-30", New Region("30", "Kushtia", "BD", ERegionCategory.DISTRICT)},
        {"BD-31", New Region("31", "Lakshmipur", "BD", ERegionCategory.DISTRICT)},
        {"BD-32", New Region("32", "Lalmonirhat", "BD", ERegionCategory.DISTRICT)},
        {"BD-36", New Region("36", "Madaripur", "BD", ERegionCategory.DISTRICT)},
        {"BD-37", New Region("37", "Magura", "BD", ERegionCategory.DISTRICT)},
        {"BD-33", New Region("33", "Manikganj", "BD", ERegionCategory.DISTRICT)},
        {"BD-39", New Region("39", "Meherpur", "BD", ERegionCategory.DISTRICT)},
        {"BD-38", New Region("38", "Moulvibazar", "BD", ERegionCategory.DISTRICT)},
        {"BD-35", New Region("35", "Munshiganj", "BD", ERegionCategory.DISTRICT)},
        {"BD-H*", New Region("H*", "Mymensingh", "BD", ERegionCategory.DIVISION)},
        {"BD-34", New Region("34", "Mymensingh", "BD", ERegionCategory.DISTRICT)},
        {"BD-48", New Region("48", "Naogaon", "BD", ERegionCategory.DISTRICT)},
        {"BD-43", New Region("43", "Narail", "BD", ERegionCategory.DISTRICT)},
        {"BD-40", New Region("40", "Narayanganj", "BD", ERegionCategory.DISTRICT)},
        {"BD-42", New Region("42", "Narsingdi", "BD", ERegionCategory.DISTRICT)},
        {"BD-44", New Region("44", "Natore", "BD", ERegionCategory.DISTRICT)},
        {"BD-41", New Region("41", "Netrakona", "BD", ERegionCategory.DISTRICT)},
        {"BD-46", New Region("46", "Nilphamari", "BD", ERegionCategory.DISTRICT)},
        {"BD-47", New Region("47", "Noakhali", "BD", ERegionCategory.DISTRICT)},
        {"BD-49", New Region("49", "Pabna", "BD", ERegionCategory.DISTRICT)},
        {"BD-52", New Region("52", "Panchagarh", "BD", ERegionCategory.DISTRICT)},
        {"BD-51", New Region("51", "Patuakhali", "BD", ERegionCategory.DISTRICT)},
        {"BD-50", New Region("50", "Pirojpur", "BD", ERegionCategory.DISTRICT)},
        {"BD-53", New Region("53", "Rajbari", "BD", ERegionCategory.DISTRICT)},
        {"BD-E*", New Region("E*", "Rajshahi", "BD", ERegionCategory.DIVISION)},
        {"BD-54", New Region("54", "Rajshahi", "BD", ERegionCategory.DISTRICT)},
        {"BD-56", New Region("56", "Rangamati", "BD", ERegionCategory.DISTRICT)},
        {"BD-F*", New Region("F*", "Rangpur", "BD", ERegionCategory.DIVISION)},
        {"BD-55", New Region("55", "Rangpur", "BD", ERegionCategory.DISTRICT)},
        {"BD-58", New Region("58", "Satkhira", "BD", ERegionCategory.DISTRICT)},
        {"BD-62", New Region("62", "Shariatpur", "BD", ERegionCategory.DISTRICT)},
        {"BD-57", New Region("57", "Sherpur", "BD", ERegionCategory.DISTRICT)},
        {"BD-59", New Region("59", "Sirajganj", "BD", ERegionCategory.DISTRICT)},
        {"BD-61", New Region("61", "Sunamganj", "BD", ERegionCategory.DISTRICT)},
        {"BD-G*", New Region("G*", "Sylhet", "BD", ERegionCategory.DIVISION)},
        {"BD-60", New Region("60", "Sylhet", "BD", ERegionCategory.DISTRICT)},
        {"BD-63", New Region("63", "Tangail", "BD", ERegionCategory.DISTRICT)},
        {"BD-64", New Region("64", "Thakurgaon", "BD", ERegionCategory.DISTRICT)}
    }
End Module
