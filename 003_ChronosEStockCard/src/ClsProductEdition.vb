' Turns product edition package names into description text, and loads the module codes of a
' chosen module set into one shared list that can then be queried for membership. Each enum acts
' only as a list of code names, read with System.Enum.GetNames, so its numeric values never
' matter. GetModulePrivileges and IsModuleIncluded share the _ProductEditionModule list: each
' GetModulePrivileges call empties and refills it, so IsModuleIncluded answers for whichever set
' was loaded last. GetProductDescription stands apart and touches no state.
#Region " Imports "


#End Region

Public Class ClsProductEdition

    ''' <summary>
    ''' Shared by GetModulePrivileges, which rebuilds it, and IsModuleIncluded, which reads it; it
    ''' starts empty, so membership checks return False until a set has been loaded.
    ''' </summary>
    Private _ProductEditionModule As New ArrayList

#Region " Product Modules and Names "


    ''' <summary>
    ''' Module code names for the full set; the names skip P059, P126, P127 and P129, so those codes
    ''' are never reported as included. Implicit values start at 0 (P001 = 0), but only the names
    ''' are used.
    ''' </summary>
    Public Enum FullProductModuleCode As Integer
        P001
        P002
        P003
        P004
        P005
        P006
        P007
        P008
        P009
        P010
        P011
        P012
        P013
        P014
        P015
        P016
        P017
        P018
        P019
        P020
        P021
        P022
        P023
        P024
        P025
        P026
        P027
        P028
        P029
        P030
        P031
        P032
        P033
        P034
        P035
        P036
        P037
        P038
        P039
        P040
        P041
        P042
        P043
        P044
        P045
        P046
        P047
        P048
        P049
        P050
        P051
        P052
        P053
        P054
        P055
        P056
        P057
        P058
        P060
        P061
        P062
        P063
        P064
        P065
        P066
        P067
        P068
        P069
        P070
        P071
        P072
        P073
        P074
        P075
        P076
        P077
        P078
        P079
        P080
        P081
        P082
        P083
        P084
        P085
        P086
        P087
        P088
        P089
        P090
        P091
        P092
        P093
        P094
        P095
        P096
        P097
        P098
        P099
        P100
        P101
        P102
        P103
        P104
        P105
        P106
        P107
        P108
        P109
        P110
        P111
        P112
        P113
        P114
        P115
        P116
        P117
        P118
        P119
        P120
        P121
        P122
        P123
        P124
        P125
        P128
        P130
        P131
        P132
        P133
        P134
        P135
        P136
        P137
        P138
        P139
        P140
        P141
        P142
        P143
        P144
        P145
        P146
        P147
        P148
        P149
        P150
        P151
        P152
        P153
        P154
        P155
        P156
        P157
    End Enum

    ''' <summary>
    ''' Business subset; it leaves out codes such as P001 to P003, P005, P035 to P037 and P067, and
    ''' its first member P004 has the value 0 here, so equal names carry different numbers across
    ''' these enums.
    ''' </summary>
    Public Enum BusinessProductModuleCode As Integer

        P004
        P006
        P007
        P008
        P009
        P010
        P011
        P012
        P013
        P014
        P015
        P016
        P017
        P018
        P019
        P020
        P021
        P022
        P023
        P024
        P025
        P026
        P027
        P028
        P029
        P030
        P031
        P032
        P033
        P034

        P038
        P039
        P040
        P041
        P042
        P043
        P044
        P045
        P046
        P047
        P048
        P049
        P050
        P051
        P052
        P053
        P054
        P055

        P056
        P057
        P058
        P060

        P061
        P062
        P063
        P064
        P065
        P066

        P068
        P069
        P070
        P071
        P072
        P073
        P074
        P075
        P076
        P077
        P078
        P079
        P080
        P081
        P082

        P083

        P084
        P085
        P086
        P087
        P088
        P089
        P090
        P091
        P092
        P093
        P094
        P095
        P096
        P097
        P098
        P099
        P100
        P101
        P102
        P103
        P104
        P105
        P106
        P107
        P108
        P109
        P110
        P111
        P112
        P113
        P114
        P115
        P116
        P117
        P118
        P119
        P120
        P121
        P122
        P123
        P124
        P125
        P128
        P130
        P131
        P132
        P133
        P134
        P135
        P136
        P137
        P138
        P139
        P140
        P141
        P142
        P143
        P144
        P145
        P146
        P147
        P148
        P149
        P150
        P151
        P152
        P153
        P154
        P155
        P156
        P157
    End Enum

    ''' <summary>
    ''' Warehouse subset, shorter than the business one; for example it holds P001 but jumps from
    ''' P081 to P111.
    ''' </summary>
    Public Enum WarehouseProductModuleCode As Integer
        P001
        P002
        P003
        P004
        P005
        P006
        P007
        P008
        P009
        P010
        P011
        P012
        P013
        P014
        P015
        P016
        P017
        P018
        P019
        P020
        P021
        P022
        P023
        P024
        P025
        P026
        P027
        P028
        P029
        P030
        P031
        P032
        P033
        P034
        P035
        P036
        P037
        P038
        P039
        P040
        P041
        P042
        P043
        P046
        P049
        P050
        P051
        P052
        P053
        P054
        P055
        P056
        P057
        P058
        P060
        P061
        P062
        P063
        P065
        P066
        P068
        P071
        P072
        P073
        P074
        P075
        P076
        P077
        P078
        P079
        P080
        P081
        P111
        P118
        P119
        P140
        P141
        P142
        P143
        P146
        P147
        P148
        P149
        P150
        P152
        P153
        P154
        P155
        P156
        P157
    End Enum

    ''' <summary>
    ''' Holds exactly the same names as WarehouseProductModuleCode, so loading either set gives
    ''' identical membership answers.
    ''' </summary>
    Public Enum WarehouseExpressModuleCode As Integer
        P001
        P002
        P003
        P004
        P005
        P006
        P007
        P008
        P009
        P010
        P011
        P012
        P013
        P014
        P015
        P016
        P017
        P018
        P019
        P020
        P021
        P022
        P023
        P024
        P025
        P026
        P027
        P028
        P029
        P030
        P031
        P032
        P033
        P034
        P035
        P036
        P037
        P038
        P039
        P040
        P041
        P042
        P043
        P046
        P049
        P050
        P051
        P052
        P053
        P054
        P055
        P056
        P057
        P058
        P060
        P061
        P062
        P063
        P065
        P066
        P068
        P071
        P072
        P073
        P074
        P075
        P076
        P077
        P078
        P079
        P080
        P081
        P111
        P118
        P119
        P140
        P141
        P142
        P143
        P146
        P147
        P148
        P149
        P150
        P152
        P153
        P154
        P155
        P156
        P157

    End Enum

    ''' <summary>
    ''' Report subset; it starts at P011 and has many gaps, so it contains neither P001 nor P059.
    ''' </summary>
    Public Enum ReportModuleCode As Integer

        P011
        P012
        P026
        P027
        P028
        P029
        P030
        P031
        P032
        P033
        P034
        P035
        P036
        P037
        P038
        P039
        P040
        P041
        P042
        P043
        P044
        P045
        P046
        P047
        P048
        P049
        P050
        P051
        P052
        P053
        P054
        P055
        P056
        P057
        P058


        P063

        P066
        P067
        P068
        P069

        P071
        P072
        P073

        P075
        P076

        P080
        P081

        P094
        P096
        P097
        P098
        P099
        P100
        P101
        P102
        P103
        P104
        P105
        P106
        P107
        P108
        P109
        P110
        P111
        P112
        P113
        P114
        P115
        P116
        P117
        P118
        P119
        P120

        P123
        P124
        P125
        P128
        P136
        P137
        P138
        P139
        P140
        P142
        P144
        P145
        P146
        P147
        P148
        P149
        P150
        P151
        P152
        P153
        P154
        P155
        P156
        P157
    End Enum

#End Region

    ''' <summary>
    ''' Returns the live list rather than a copy, so a caller holding it sees it emptied and
    ''' refilled by the next GetModulePrivileges call, and any change the caller makes alters later
    ''' IsModuleIncluded answers.
    ''' </summary>
    Public ReadOnly Property ProductEditionModule() As ArrayList
        Get
            Return Me._ProductEditionModule
        End Get
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns the description resource for a known edition name, or String.Empty when no case
    ''' matches.
    ''' </summary>
    Public Function GetProductDescription(ByVal Package As String) As String
        Dim Description As String = String.Empty

        ' The input is uppercased and trimmed before matching, so " professional " is compared as
        ' "PROFESSIONAL"; a Nothing argument throws here because ToUpper is called on it.
        Select Case Package.ToUpper.Trim
            Case EstockCardEntities.EstockCardResource.cObjProductEditionProfessional 'PRODUCT EDITION PROFESSIONAL

                Description = EstockCardEntities.EstockCardResource.cObjProductEditionProfessionalDescription
            Case EstockCardEntities.EstockCardResource.cObjProductEditionBusiness 'PRODUCT EDITION BUSINESS

                Description = EstockCardEntities.EstockCardResource.cObjProductEditionBusinessDescription
            Case EstockCardEntities.EstockCardResource.cObjProductEditionBasic 'PRODUCT EDITION BASIC
                Description = EstockCardEntities.EstockCardResource.cObjProductEditionBasicDescription

            Case EstockCardEntities.EstockCardResource.cObjProductEditionStandard
                Description = EstockCardEntities.EstockCardResource.cObjProductEditionStandardDescription

            Case EstockCardEntities.EstockCardResource.cObjProductEditionDemo
                Description = EstockCardEntities.EstockCardResource.cObjProductEditionDemoDescription

        End Select

        ' Stays String.Empty for unknown editions, so callers must treat an empty result as "not
        ' recognised".
        Return Description

    End Function

    ''' <summary>
    ''' Rebuilds the shared list from the enum picked by ModuleSelected and returns that same list
    ''' instance.
    ''' </summary>
    Public Function GetModulePrivileges(ByVal ModuleSelected As String) As ArrayList
        ' Clearing first keeps codes from an earlier set out of the result; an unmatched
        ' ModuleSelected therefore leaves the list empty, and every later IsModuleIncluded call
        ' returns False.
        Me._ProductEditionModule.Clear()

        ' Unlike GetProductDescription, the selector is neither trimmed nor uppercased, so it must
        ' match the resource value exactly.
        Select Case ModuleSelected

            Case EstockCardEntities.EstockCardResource.cObjWarehouseProductModuleNames 'WAREHOUSE MODULE
                ' GetNames orders names by underlying value; because the implicit values rise in
                ' declaration order, the list keeps declaration order, for example "P001", "P002",
                ' and so on.
                Dim Package As Array = System.Enum.GetNames(GetType(WarehouseProductModuleCode))
                For Each Module_Renamed As String In Package
                    Me._ProductEditionModule.Add(Module_Renamed)
                Next
            ' Business names start at "P004", so after this branch IsModuleIncluded("P001") is
            ' False.
            Case EstockCardEntities.EstockCardResource.cObjBusinessProductModuleNames 'BUSINESS MODULE
                Dim Package As Array = System.Enum.GetNames(GetType(BusinessProductModuleCode))
                For Each Module_Renamed As String In Package
                    Me._ProductEditionModule.Add(Module_Renamed)
                Next
            Case EstockCardEntities.EstockCardResource.cObjFullProductModuleNames 'FULL MODULE
                Dim Package As Array = System.Enum.GetNames(GetType(FullProductModuleCode))
                For Each Module_Renamed As String In Package
                    Me._ProductEditionModule.Add(Module_Renamed)
                Next
            ' The report set loaded here gives True for "P011" and False for "P001".
            Case EstockCardEntities.EstockCardResource.cObjReportProductModuleNames 'REPORT MODULE
                Dim Package As Array = System.Enum.GetNames(GetType(ReportModuleCode))
                For Each Module_Renamed As String In Package
                    Me._ProductEditionModule.Add(Module_Renamed)
                Next
            Case EstockCardEntities.EstockCardResource.cObjWarehouseExpressProductModuleNames 'WAREHOUSE EXPRESS MODULE
                Dim Package As Array = System.Enum.GetNames(GetType(WarehouseExpressModuleCode))
                For Each Module_Renamed As String In Package
                    Me._ProductEditionModule.Add(Module_Renamed)
                Next

        End Select
        ' The same object is also reachable through ProductEditionModule, so both references
        ' always show the same contents.
        Return Me._ProductEditionModule
    End Function

    ''' <summary>
    ''' Answers against the set loaded by the most recent GetModulePrivileges call; calling it first
    ''' returns False for every code.
    ''' </summary>
    Public Function IsModuleIncluded(ByVal ModuleCode As String) As Boolean
        Dim IsIncluded As Boolean = False

        ' The empty check only short-circuits, because Contains on an empty list also yields
        ' False; results are the same either way.
        If Me._ProductEditionModule.Count > 0 Then

            'there is package

            If Me._ProductEditionModule.Contains(ModuleCode) Then
                IsIncluded = True
            Else
                IsIncluded = False
            End If
        Else
            IsIncluded = False
        End If

        Return IsIncluded
    End Function

End Class
