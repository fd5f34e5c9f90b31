' Stand-in for Microsoft Project's object model (Microsoft.Office.Interop.MSProject): the enumerations
' the add-in names, with Project's own numeric values (task fields 1887xxxxx, resource fields 2055xxxxx).
Namespace Microsoft.Office.Interop.MSProject

    ''' <summary>
    ''' PjField declares only some of the task and resource fields that Project's real enumeration
    ''' has; for example, task Priority is missing here, so code that uses such a field builds
    ''' against the real interop assembly but not against this stub.
    ''' </summary>
    Public Enum PjField
        pjTaskWork = 188743680 : pjTaskCost = 188743685 : pjTaskBaselineCost = 188743686 : pjTaskActualCost = 188743687
        pjTaskFixedCost = 188743688 : pjTaskCostVariance = 188743689 : pjTaskRemainingCost = 188743690 : pjTaskBCWP = 188743691
        pjTaskName = 188743694 : pjTaskNotes = 188743695 : pjTaskConstraintType = 188743697 : pjTaskConstraintDate = 188743698
        pjTaskLevelDelay = 188743700 : pjTaskFreeSlack = 188743701 : pjTaskTotalSlack = 188743702 : pjTaskID = 188743703
        pjTaskBaselineDuration = 188743707 : pjTaskActualDuration = 188743708 : pjTaskDuration = 188743709
        pjTaskPercentComplete = 188743712 : pjTaskStart = 188743715 : pjTaskFinish = 188743716
        pjTaskEarlyStart = 188743717 : pjTaskEarlyFinish = 188743718 : pjTaskLateStart = 188743719 : pjTaskLateFinish = 188743720
        pjTaskActualStart = 188743721 : pjTaskActualFinish = 188743722 : pjTaskBaselineStart = 188743723 : pjTaskBaselineFinish = 188743724
        pjTaskPredecessors = 188743727 : pjTaskSuccessors = 188743728 : pjTaskResourceNames = 188743729
        pjTaskOutlineLevel = 188743765 : pjTaskUniqueID = 188743766 : pjTaskSummary = 188743772
        pjTaskUniquePredecessors = 188743775 : pjTaskUniqueSuccessors = 188743776 : pjTaskType = 188743808
        pjTaskIndicators = 188743885 : pjTaskEstimated = 188744076 : pjTaskCalendar = 188744082 : pjTaskBudgetCost = 188744852
        pjTaskManual = 188744960 : pjTaskScheduledStart = 188745018 : pjTaskScheduledFinish = 188745019 : pjTaskScheduledDuration = 188745020
        pjTaskText1 = 188743731 : pjTaskText2 = 188743734 : pjTaskText3 = 188743737 : pjTaskText4 = 188743740
        pjTaskText5 = 188743743 : pjTaskText6 = 188743746 : pjTaskText7 = 188743747 : pjTaskText8 = 188743748
        pjTaskText9 = 188743749 : pjTaskText10 = 188743750 : pjTaskText11 = 188743997 : pjTaskText12 = 188743998
        pjTaskText13 = 188743999 : pjTaskText14 = 188744000 : pjTaskText15 = 188744001 : pjTaskText16 = 188744002
        pjTaskText17 = 188744003 : pjTaskText18 = 188744004 : pjTaskText19 = 188744005 : pjTaskText20 = 188744006
        pjTaskText21 = 188744007 : pjTaskText22 = 188744008 : pjTaskText23 = 188744009 : pjTaskText24 = 188744010
        pjTaskText25 = 188744011 : pjTaskText26 = 188744012 : pjTaskText27 = 188744013 : pjTaskText28 = 188744014
        pjTaskText29 = 188744015 : pjTaskText30 = 188744016 : pjTaskNumber1 = 188743767 : pjTaskNumber2 = 188743768
        pjTaskNumber3 = 188743769 : pjTaskNumber4 = 188743770 : pjTaskNumber5 = 188743771 : pjTaskNumber6 = 188743982
        pjTaskNumber7 = 188743983 : pjTaskNumber8 = 188743984 : pjTaskNumber9 = 188743985 : pjTaskNumber10 = 188743986
        pjTaskNumber11 = 188743987 : pjTaskNumber12 = 188743988 : pjTaskNumber13 = 188743989 : pjTaskNumber14 = 188743990
        pjTaskNumber15 = 188743991 : pjTaskNumber16 = 188743992 : pjTaskNumber17 = 188743993 : pjTaskNumber18 = 188743994
        pjTaskNumber19 = 188743995 : pjTaskNumber20 = 188743996 : pjTaskFlag1 = 188743752 : pjTaskFlag2 = 188743753
        pjTaskFlag3 = 188743754 : pjTaskFlag4 = 188743755 : pjTaskFlag5 = 188743756 : pjTaskFlag6 = 188743757
        pjTaskFlag7 = 188743758 : pjTaskFlag8 = 188743759 : pjTaskFlag9 = 188743760 : pjTaskFlag10 = 188743761
        pjTaskFlag11 = 188743972 : pjTaskFlag12 = 188743973 : pjTaskFlag13 = 188743974 : pjTaskFlag14 = 188743975
        pjTaskFlag15 = 188743976 : pjTaskFlag16 = 188743977 : pjTaskFlag17 = 188743978 : pjTaskFlag18 = 188743979
        pjTaskFlag19 = 188743980 : pjTaskFlag20 = 188743981 : pjTaskDate1 = 188743945 : pjTaskDate2 = 188743946
        pjTaskDate3 = 188743947 : pjTaskDate4 = 188743948 : pjTaskDate5 = 188743949 : pjTaskDate6 = 188743950
        pjTaskDate7 = 188743951 : pjTaskDate8 = 188743952 : pjTaskDate9 = 188743953 : pjTaskDate10 = 188743954
        pjTaskCost1 = 188743786 : pjTaskCost2 = 188743787 : pjTaskCost3 = 188743788 : pjTaskCost4 = 188743938
        pjTaskCost5 = 188743939 : pjTaskCost6 = 188743940 : pjTaskCost7 = 188743941 : pjTaskCost8 = 188743942
        pjTaskCost9 = 188743943 : pjTaskCost10 = 188743944 : pjTaskDuration1 = 188743783 : pjTaskDuration2 = 188743784
        pjTaskDuration3 = 188743785 : pjTaskDuration4 = 188743955 : pjTaskDuration5 = 188743956 : pjTaskDuration6 = 188743957
        pjTaskDuration7 = 188743958 : pjTaskDuration8 = 188743959 : pjTaskDuration9 = 188743960 : pjTaskDuration10 = 188743961
        pjTaskStart1 = 188743732 : pjTaskStart2 = 188743735 : pjTaskStart3 = 188743738 : pjTaskStart4 = 188743741
        pjTaskStart5 = 188743744 : pjTaskStart6 = 188743962 : pjTaskStart7 = 188743964 : pjTaskStart8 = 188743966
        pjTaskStart9 = 188743968 : pjTaskStart10 = 188743970 : pjTaskFinish1 = 188743733 : pjTaskFinish2 = 188743736
        pjTaskFinish3 = 188743739 : pjTaskFinish4 = 188743742 : pjTaskFinish5 = 188743745 : pjTaskFinish6 = 188743963
        pjTaskFinish7 = 188743965 : pjTaskFinish8 = 188743967 : pjTaskFinish9 = 188743969 : pjTaskFinish10 = 188743971
        pjResourceID = 205520896 : pjResourceName = 205520897 : pjResourceGroup = 205520899 : pjResourceCost = 205520908 : pjResourceNotes = 205520916
        pjResourceUniqueID = 205520923 : pjResourceMaterialLabel = 205521195 : pjResourceType = 205521196
        pjResourceText1 = 205520904 : pjResourceText2 = 205520905 : pjResourceText3 = 205520926 : pjResourceText4 = 205520927
        pjResourceText5 = 205520928 : pjResourceText6 = 205520993 : pjResourceText7 = 205520994 : pjResourceText8 = 205520995
        pjResourceText9 = 205520996 : pjResourceText10 = 205520997 : pjResourceText11 = 205521121 : pjResourceText12 = 205521122
        pjResourceText13 = 205521123 : pjResourceText14 = 205521124 : pjResourceText15 = 205521125 : pjResourceText16 = 205521126
        pjResourceText17 = 205521127 : pjResourceText18 = 205521128 : pjResourceText19 = 205521129 : pjResourceText20 = 205521130
        pjResourceText21 = 205521131 : pjResourceText22 = 205521132 : pjResourceText23 = 205521133 : pjResourceText24 = 205521134
        pjResourceText25 = 205521135 : pjResourceText26 = 205521136 : pjResourceText27 = 205521137 : pjResourceText28 = 205521138
        pjResourceText29 = 205521139 : pjResourceText30 = 205521140 : pjResourceNumber1 = 205521008 : pjResourceNumber2 = 205521009
        pjResourceNumber3 = 205521010 : pjResourceNumber4 = 205521011 : pjResourceNumber5 = 205521012 : pjResourceNumber6 = 205521101
        pjResourceNumber7 = 205521102 : pjResourceNumber8 = 205521103 : pjResourceNumber9 = 205521104 : pjResourceNumber10 = 205521105
        pjResourceNumber11 = 205521106 : pjResourceNumber12 = 205521107 : pjResourceNumber13 = 205521108 : pjResourceNumber14 = 205521109
        pjResourceNumber15 = 205521110 : pjResourceNumber16 = 205521111 : pjResourceNumber17 = 205521112 : pjResourceNumber18 = 205521113
        pjResourceNumber19 = 205521114 : pjResourceNumber20 = 205521115 : pjResourceFlag1 = 205521023 : pjResourceFlag2 = 205521024
        pjResourceFlag3 = 205521025 : pjResourceFlag4 = 205521026 : pjResourceFlag5 = 205521027 : pjResourceFlag6 = 205521028
        pjResourceFlag7 = 205521029 : pjResourceFlag8 = 205521030 : pjResourceFlag9 = 205521031 : pjResourceFlag10 = 205521022
        pjResourceFlag11 = 205521091 : pjResourceFlag12 = 205521092 : pjResourceFlag13 = 205521093 : pjResourceFlag14 = 205521094
        pjResourceFlag15 = 205521095 : pjResourceFlag16 = 205521096 : pjResourceFlag17 = 205521097 : pjResourceFlag18 = 205521098
        pjResourceFlag19 = 205521099 : pjResourceFlag20 = 205521100 : pjResourceDate1 = 205521069 : pjResourceDate2 = 205521070
        pjResourceDate3 = 205521071 : pjResourceDate4 = 205521072 : pjResourceDate5 = 205521073 : pjResourceDate6 = 205521074
        pjResourceDate7 = 205521075 : pjResourceDate8 = 205521076 : pjResourceDate9 = 205521077 : pjResourceDate10 = 205521078
        pjResourceCost1 = 205521019 : pjResourceCost2 = 205521020 : pjResourceCost3 = 205521021 : pjResourceCost4 = 205521062
        pjResourceCost5 = 205521063 : pjResourceCost6 = 205521064 : pjResourceCost7 = 205521065 : pjResourceCost8 = 205521066
        pjResourceCost9 = 205521067 : pjResourceCost10 = 205521068 : pjResourceDuration1 = 205521013 : pjResourceDuration2 = 205521014
        pjResourceDuration3 = 205521015 : pjResourceDuration4 = 205521079 : pjResourceDuration5 = 205521080 : pjResourceDuration6 = 205521081
        pjResourceDuration7 = 205521082 : pjResourceDuration8 = 205521083 : pjResourceDuration9 = 205521084 : pjResourceDuration10 = 205521085
        pjResourceStart1 = 205520998 : pjResourceStart2 = 205520999 : pjResourceStart3 = 205521000 : pjResourceStart4 = 205521001
        pjResourceStart5 = 205521002 : pjResourceStart6 = 205521116 : pjResourceStart7 = 205521117 : pjResourceStart8 = 205521118
        pjResourceStart9 = 205521119 : pjResourceStart10 = 205521120 : pjResourceFinish1 = 205521003 : pjResourceFinish2 = 205521004
        pjResourceFinish3 = 205521005 : pjResourceFinish4 = 205521006 : pjResourceFinish5 = 205521007 : pjResourceFinish6 = 205521086
        pjResourceFinish7 = 205521087 : pjResourceFinish8 = 205521088 : pjResourceFinish9 = 205521089 : pjResourceFinish10 = 205521090
    End Enum

    Public Enum PjCustomField
        pjCustomTaskText1 = 188743731 : pjCustomTaskText2 = 188743734 : pjCustomTaskText3 = 188743737 : pjCustomTaskText4 = 188743740
        pjCustomTaskText5 = 188743743 : pjCustomTaskText6 = 188743746 : pjCustomTaskText7 = 188743747 : pjCustomTaskText8 = 188743748
        pjCustomTaskText9 = 188743749 : pjCustomTaskText10 = 188743750 : pjCustomTaskText11 = 188743997 : pjCustomTaskText12 = 188743998
        pjCustomTaskText13 = 188743999 : pjCustomTaskText14 = 188744000 : pjCustomTaskText15 = 188744001 : pjCustomTaskText16 = 188744002
        pjCustomTaskText17 = 188744003 : pjCustomTaskText18 = 188744004 : pjCustomTaskText19 = 188744005 : pjCustomTaskText20 = 188744006
        pjCustomTaskText21 = 188744007 : pjCustomTaskText22 = 188744008 : pjCustomTaskText23 = 188744009 : pjCustomTaskText24 = 188744010
        pjCustomTaskText25 = 188744011 : pjCustomTaskText26 = 188744012 : pjCustomTaskText27 = 188744013 : pjCustomTaskText28 = 188744014
        pjCustomTaskText29 = 188744015 : pjCustomTaskText30 = 188744016 : pjCustomTaskNumber1 = 188743767 : pjCustomTaskNumber2 = 188743768
        pjCustomTaskNumber3 = 188743769 : pjCustomTaskNumber4 = 188743770 : pjCustomTaskNumber5 = 188743771 : pjCustomTaskNumber6 = 188743982
        pjCustomTaskNumber7 = 188743983 : pjCustomTaskNumber8 = 188743984 : pjCustomTaskNumber9 = 188743985 : pjCustomTaskNumber10 = 188743986
        pjCustomTaskNumber11 = 188743987 : pjCustomTaskNumber12 = 188743988 : pjCustomTaskNumber13 = 188743989 : pjCustomTaskNumber14 = 188743990
        pjCustomTaskNumber15 = 188743991 : pjCustomTaskNumber16 = 188743992 : pjCustomTaskNumber17 = 188743993 : pjCustomTaskNumber18 = 188743994
        pjCustomTaskNumber19 = 188743995 : pjCustomTaskNumber20 = 188743996 : pjCustomTaskFlag1 = 188743752 : pjCustomTaskFlag2 = 188743753
        pjCustomTaskFlag3 = 188743754 : pjCustomTaskFlag4 = 188743755 : pjCustomTaskFlag5 = 188743756 : pjCustomTaskFlag6 = 188743757
        pjCustomTaskFlag7 = 188743758 : pjCustomTaskFlag8 = 188743759 : pjCustomTaskFlag9 = 188743760 : pjCustomTaskFlag10 = 188743761
        pjCustomTaskFlag11 = 188743972 : pjCustomTaskFlag12 = 188743973 : pjCustomTaskFlag13 = 188743974 : pjCustomTaskFlag14 = 188743975
        pjCustomTaskFlag15 = 188743976 : pjCustomTaskFlag16 = 188743977 : pjCustomTaskFlag17 = 188743978 : pjCustomTaskFlag18 = 188743979
        pjCustomTaskFlag19 = 188743980 : pjCustomTaskFlag20 = 188743981 : pjCustomTaskDate1 = 188743945 : pjCustomTaskDate2 = 188743946
        pjCustomTaskDate3 = 188743947 : pjCustomTaskDate4 = 188743948 : pjCustomTaskDate5 = 188743949 : pjCustomTaskDate6 = 188743950
        pjCustomTaskDate7 = 188743951 : pjCustomTaskDate8 = 188743952 : pjCustomTaskDate9 = 188743953 : pjCustomTaskDate10 = 188743954
        pjCustomTaskCost1 = 188743786 : pjCustomTaskCost2 = 188743787 : pjCustomTaskCost3 = 188743788 : pjCustomTaskCost4 = 188743938
        pjCustomTaskCost5 = 188743939 : pjCustomTaskCost6 = 188743940 : pjCustomTaskCost7 = 188743941 : pjCustomTaskCost8 = 188743942
        pjCustomTaskCost9 = 188743943 : pjCustomTaskCost10 = 188743944 : pjCustomTaskDuration1 = 188743783 : pjCustomTaskDuration2 = 188743784
        pjCustomTaskDuration3 = 188743785 : pjCustomTaskDuration4 = 188743955 : pjCustomTaskDuration5 = 188743956 : pjCustomTaskDuration6 = 188743957
        pjCustomTaskDuration7 = 188743958 : pjCustomTaskDuration8 = 188743959 : pjCustomTaskDuration9 = 188743960 : pjCustomTaskDuration10 = 188743961
        pjCustomTaskStart1 = 188743732 : pjCustomTaskStart2 = 188743735 : pjCustomTaskStart3 = 188743738 : pjCustomTaskStart4 = 188743741
        pjCustomTaskStart5 = 188743744 : pjCustomTaskStart6 = 188743962 : pjCustomTaskStart7 = 188743964 : pjCustomTaskStart8 = 188743966
        pjCustomTaskStart9 = 188743968 : pjCustomTaskStart10 = 188743970 : pjCustomTaskFinish1 = 188743733 : pjCustomTaskFinish2 = 188743736
        pjCustomTaskFinish3 = 188743739 : pjCustomTaskFinish4 = 188743742 : pjCustomTaskFinish5 = 188743745 : pjCustomTaskFinish6 = 188743963
        pjCustomTaskFinish7 = 188743965 : pjCustomTaskFinish8 = 188743967 : pjCustomTaskFinish9 = 188743969 : pjCustomTaskFinish10 = 188743971
        pjCustomResourceText1 = 205520904 : pjCustomResourceText2 = 205520905 : pjCustomResourceText3 = 205520926 : pjCustomResourceText4 = 205520927
        pjCustomResourceText5 = 205520928 : pjCustomResourceText6 = 205520993 : pjCustomResourceText7 = 205520994 : pjCustomResourceText8 = 205520995
        pjCustomResourceText9 = 205520996 : pjCustomResourceText10 = 205520997 : pjCustomResourceText11 = 205521121 : pjCustomResourceText12 = 205521122
        pjCustomResourceText13 = 205521123 : pjCustomResourceText14 = 205521124 : pjCustomResourceText15 = 205521125 : pjCustomResourceText16 = 205521126
        pjCustomResourceText17 = 205521127 : pjCustomResourceText18 = 205521128 : pjCustomResourceText19 = 205521129 : pjCustomResourceText20 = 205521130
        pjCustomResourceText21 = 205521131 : pjCustomResourceText22 = 205521132 : pjCustomResourceText23 = 205521133 : pjCustomResourceText24 = 205521134
        pjCustomResourceText25 = 205521135 : pjCustomResourceText26 = 205521136 : pjCustomResourceText27 = 205521137 : pjCustomResourceText28 = 205521138
        pjCustomResourceText29 = 205521139 : pjCustomResourceText30 = 205521140 : pjCustomResourceNumber1 = 205521008 : pjCustomResourceNumber2 = 205521009
        pjCustomResourceNumber3 = 205521010 : pjCustomResourceNumber4 = 205521011 : pjCustomResourceNumber5 = 205521012 : pjCustomResourceNumber6 = 205521101
        pjCustomResourceNumber7 = 205521102 : pjCustomResourceNumber8 = 205521103 : pjCustomResourceNumber9 = 205521104 : pjCustomResourceNumber10 = 205521105
        pjCustomResourceNumber11 = 205521106 : pjCustomResourceNumber12 = 205521107 : pjCustomResourceNumber13 = 205521108 : pjCustomResourceNumber14 = 205521109
        pjCustomResourceNumber15 = 205521110 : pjCustomResourceNumber16 = 205521111 : pjCustomResourceNumber17 = 205521112 : pjCustomResourceNumber18 = 205521113
        pjCustomResourceNumber19 = 205521114 : pjCustomResourceNumber20 = 205521115 : pjCustomResourceFlag1 = 205521023 : pjCustomResourceFlag2 = 205521024
        pjCustomResourceFlag3 = 205521025 : pjCustomResourceFlag4 = 205521026 : pjCustomResourceFlag5 = 205521027 : pjCustomResourceFlag6 = 205521028
        pjCustomResourceFlag7 = 205521029 : pjCustomResourceFlag8 = 205521030 : pjCustomResourceFlag9 = 205521031 : pjCustomResourceFlag10 = 205521022
        pjCustomResourceFlag11 = 205521091 : pjCustomResourceFlag12 = 205521092 : pjCustomResourceFlag13 = 205521093 : pjCustomResourceFlag14 = 205521094
        pjCustomResourceFlag15 = 205521095 : pjCustomResourceFlag16 = 205521096 : pjCustomResourceFlag17 = 205521097 : pjCustomResourceFlag18 = 205521098
        pjCustomResourceFlag19 = 205521099 : pjCustomResourceFlag20 = 205521100 : pjCustomResourceDate1 = 205521069 : pjCustomResourceDate2 = 205521070
        pjCustomResourceDate3 = 205521071 : pjCustomResourceDate4 = 205521072 : pjCustomResourceDate5 = 205521073 : pjCustomResourceDate6 = 205521074
        pjCustomResourceDate7 = 205521075 : pjCustomResourceDate8 = 205521076 : pjCustomResourceDate9 = 205521077 : pjCustomResourceDate10 = 205521078
        pjCustomResourceCost1 = 205521019 : pjCustomResourceCost2 = 205521020 : pjCustomResourceCost3 = 205521021 : pjCustomResourceCost4 = 205521062
        pjCustomResourceCost5 = 205521063 : pjCustomResourceCost6 = 205521064 : pjCustomResourceCost7 = 205521065 : pjCustomResourceCost8 = 205521066
        pjCustomResourceCost9 = 205521067 : pjCustomResourceCost10 = 205521068 : pjCustomResourceDuration1 = 205521013 : pjCustomResourceDuration2 = 205521014
        pjCustomResourceDuration3 = 205521015 : pjCustomResourceDuration4 = 205521079 : pjCustomResourceDuration5 = 205521080 : pjCustomResourceDuration6 = 205521081
        pjCustomResourceDuration7 = 205521082 : pjCustomResourceDuration8 = 205521083 : pjCustomResourceDuration9 = 205521084 : pjCustomResourceDuration10 = 205521085
        pjCustomResourceStart1 = 205520998 : pjCustomResourceStart2 = 205520999 : pjCustomResourceStart3 = 205521000 : pjCustomResourceStart4 = 205521001
        pjCustomResourceStart5 = 205521002 : pjCustomResourceStart6 = 205521116 : pjCustomResourceStart7 = 205521117 : pjCustomResourceStart8 = 205521118
        pjCustomResourceStart9 = 205521119 : pjCustomResourceStart10 = 205521120 : pjCustomResourceFinish1 = 205521003 : pjCustomResourceFinish2 = 205521004
        pjCustomResourceFinish3 = 205521005 : pjCustomResourceFinish4 = 205521006 : pjCustomResourceFinish5 = 205521007 : pjCustomResourceFinish6 = 205521086
        pjCustomResourceFinish7 = 205521087 : pjCustomResourceFinish8 = 205521088 : pjCustomResourceFinish9 = 205521089 : pjCustomResourceFinish10 = 205521090
    End Enum

    Public Enum PjFieldType
        pjTask = 0 : pjResource = 1 : pjProject = 2
    End Enum

    Public Enum PjCustomFieldType
        pjCostCustomField = 0 : pjDateCustomField = 1 : pjDurationCustomField = 2 : pjFinishCustomField = 3
        pjFlagCustomField = 4 : pjNumberCustomField = 5 : pjStartCustomField = 6 : pjTextCustomField = 7
        pjInvalidCustomField = 65535
    End Enum

    Public Enum PJTaskOutlineShowLevel
        pjTaskOutlineShowLevel1 = 1 : pjTaskOutlineShowLevel2 = 2 : pjTaskOutlineShowLevel3 = 3 : pjTaskOutlineShowLevel4 = 4
        pjTaskOutlineShowLevel5 = 5 : pjTaskOutlineShowLevel6 = 6 : pjTaskOutlineShowLevel7 = 7 : pjTaskOutlineShowLevel8 = 8
        pjTaskOutlineShowLevel9 = 9 : pjTaskOutlineShowLevelMax = 65535
    End Enum

    Public Enum PjAlignment
        pjLeft = 0 : pjCenter = 1 : pjRight = 2
    End Enum

    Public Enum PjBorder
        pjNoBorder = 0 : pjAroundEveryPage = 1 : pjOutsidePages = 2
    End Enum

    Public Enum PjCalculation
        pjAutomatic = -1 : pjManual = 0
    End Enum

    Public Enum PjColor
        pjBlack = 0 : pjRed = 1 : pjYellow = 2 : pjLime = 3 : pjAqua = 4 : pjBlue = 5 : pjFuchsia = 6 : pjWhite = 7
        pjMaroon = 8 : pjGreen = 9 : pjOlive = 10 : pjNavy = 11 : pjPurple = 12 : pjTeal = 13 : pjGray = 14 : pjSilver = 15
        pjColorAutomatic = 16
    End Enum

    Public Enum PjComparison
        pjCompareWithin = 0 : pjCompareGreaterThan = 1 : pjCompareLessThan = 2 : pjCompareGreaterThanOrEqual = 3
        pjCompareLessThanOrEqual = 4 : pjCompareEquals = 5 : pjCompareNotEqual = 6 : pjCompareContains = 7
        pjCompareNotWithin = 8 : pjCompareNotContains = 9 : pjCompareContainsExactly = 10 : pjCompareAnyValue = 11
    End Enum

    Public Enum PjCriteriaList
        pjCriteriaNonSummary = 0 : pjCriteriaSummary = 1 : pjCriteriaProjectSummary = 2
    End Enum

    Public Enum PjCustomFieldAttribute
        pjFieldAttributeNone = 0 : pjFieldAttributeFormula = 1 : pjFieldAttributeValueList = 2
    End Enum

    Public Enum PjDateFormat
        pjDate_mm_dd_yy_hh_mmAM = 0 : pjDate_mm_dd_yy = 1 : pjDate_mmmm_dd_yyyy_hh_mmAM = 2 : pjDate_mmmm_dd_yyyy = 3
        pjDate_mm_dd_yyyy = 20 : pjDateDefault = 255
    End Enum

    Public Enum PjDocExportType
        pjPDF = 0 : pjXPS = 1
    End Enum

    Public Enum PjFileFormat
        pjMPP = 0 : pjTXT = 3 : pjCSV = 4 : pjXLS = 5 : pjMPT = 11 : pjXLSX = 20
    End Enum

    Public Enum PjGanttBarLink
        pjNoGanttBarLinks = 0 : pjToTop = 1 : pjToEnd = 2
    End Enum

    ''' <summary>
    ''' PjGroupOn has a single member here, while Project's enumeration lists many grouping
    ''' intervals (days, months and others).
    ''' </summary>
    Public Enum PjGroupOn
        pjGroupOnDateWeek = 14
    End Enum

    Public Enum PjIndicator
        pjIndicatorNone = 0 : pjIndicatorSphereLime = 1 : pjIndicatorSphereYellow = 2 : pjIndicatorSphereRed = 3
        pjIndicatorSphereGreen = 7 : pjIndicatorFlagLime = 14 : pjIndicatorFlagRed = 16 : pjIndicatorCheckMark = 54
        pjIndicatorDeleteMark = 55 : pjIndicatorClock = 57 : pjIndicatorPushPin = 58
    End Enum

    Public Enum PjListOrder
        pjListOrderDefault = 0 : pjListOrderAscending = 1 : pjListOrderDescending = 2
    End Enum

    ''' <summary>
    ''' PjMonthLabel has a single member here, while Project's enumeration offers many month label
    ''' formats.
    ''' </summary>
    Public Enum PjMonthLabel
        pjMonthLabelMonth_mmm = 10
    End Enum

    ''' <summary>
    ''' PjPaperSize has only two members here, while Project's enumeration lists many paper sizes,
    ''' such as Letter and A4.
    ''' </summary>
    Public Enum PjPaperSize
        pjPaperDefault = 0 : pjPaper9X11 = 44
    End Enum

    Public Enum PjResourceTypes
        pjResourceTypeWork = 0 : pjResourceTypeMaterial = 1 : pjResourceTypeCost = 2
    End Enum

    Public Enum PjSaveType
        pjDoNotSave = 0 : pjSave = 1 : pjPromptSave = 2
    End Enum

    Public Enum PjSummaryCalc
        pjCalcRollupMax = 0 : pjCalcRollupMin = 1 : pjCalcRollupCountAll = 2 : pjCalcRollupSum = 3 : pjCalcRollupAverage = 4
        pjCalcNone = 10 : pjCalcFormula = 11
    End Enum

    Public Enum PjTaskFixedType
        pjFixedUnits = 0 : pjFixedDuration = 1 : pjFixedWork = 2
    End Enum

    Public Enum PjTaskLinkType
        pjFinishToFinish = 0 : pjFinishToStart = 1 : pjStartToFinish = 2 : pjStartToStart = 3
    End Enum

    ''' <summary>
    ''' PjTimescaleUnit stops at days in this stub, while Project's enumeration also has hours and
    ''' minutes.
    ''' </summary>
    Public Enum PjTimescaleUnit
        pjTimescaleYears = 0 : pjTimescaleQuarters = 1 : pjTimescaleMonths = 2 : pjTimescaleWeeks = 3 : pjTimescaleDays = 4
    End Enum

    Public Enum PjTimescaledData
        pjWork = 0 : pjCost = 1 : pjCumulativeWork = 2 : pjCumulativeCost = 3
    End Enum

    Public Enum PjValueListItem
        pjValueListValue = 0 : pjValueListDescription = 1
    End Enum

    Public Enum PjViewScreen
        pjGantt = 1 : pjNetworkDiagram = 2 : pjTaskForm = 4 : pjTaskSheet = 5 : pjResourceForm = 6 : pjResourceSheet = 7
        pjResourceGraph = 8 : pjCalendar = 13 : pjTaskUsage = 14 : pjResourceUsage = 15
    End Enum

End Namespace
