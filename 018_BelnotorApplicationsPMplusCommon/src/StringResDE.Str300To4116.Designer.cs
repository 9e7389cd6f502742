namespace Belnotor.Applications.PMplus.Common {
    partial class StringResDE {
        
        internal static string str300 {
            get {
                return ResourceManager.GetString("str300", resourceCulture);
            }
        }
        
        internal static string str401 {
            get {
                return ResourceManager.GetString("str401", resourceCulture);
            }
        }
        
        internal static string str402 {
            get {
                return ResourceManager.GetString("str402", resourceCulture);
            }
        }
        
        internal static string str403 {
            get {
                return ResourceManager.GetString("str403", resourceCulture);
            }
        }
        
        internal static string str404 {
            get {
                return ResourceManager.GetString("str404", resourceCulture);
            }
        }
        
        internal static string str405 {
            get {
                return ResourceManager.GetString("str405", resourceCulture);
            }
        }
        
        internal static string str2541 {
            get {
                return ResourceManager.GetString("str2541", resourceCulture);
            }
        }
        
        internal static string str2542 {
            get {
                return ResourceManager.GetString("str2542", resourceCulture);
            }
        }
        
        internal static string str2543 {
            get {
                return ResourceManager.GetString("str2543", resourceCulture);
            }
        }
        
        internal static string str2544 {
            get {
                return ResourceManager.GetString("str2544", resourceCulture);
            }
        }
        
        internal static string str2545 {
            get {
                return ResourceManager.GetString("str2545", resourceCulture);
            }
        }
        
        internal static string str2546 {
            get {
                return ResourceManager.GetString("str2546", resourceCulture);
            }
        }
        
        internal static string str2547 {
            get {
                return ResourceManager.GetString("str2547", resourceCulture);
            }
        }
        
        internal static string str2550 {
            get {
                return ResourceManager.GetString("str2550", resourceCulture);
            }
        }
        
        internal static string str2551 {
            get {
                return ResourceManager.GetString("str2551", resourceCulture);
            }
        }
        
        internal static string str2552 {
            get {
                return ResourceManager.GetString("str2552", resourceCulture);
            }
        }
        
        internal static string str2553 {
            get {
                return ResourceManager.GetString("str2553", resourceCulture);
            }
        }
        
        internal static string str2554 {
            get {
                return ResourceManager.GetString("str2554", resourceCulture);
            }
        }
        
        internal static string str2555 {
            get {
                return ResourceManager.GetString("str2555", resourceCulture);
            }
        }
        
        internal static string str2556 {
            get {
                return ResourceManager.GetString("str2556", resourceCulture);
            }
        }
        
        internal static string str2557 {
            get {
                return ResourceManager.GetString("str2557", resourceCulture);
            }
        }
        
        internal static string str2558 {
            get {
                return ResourceManager.GetString("str2558", resourceCulture);
            }
        }
        
        internal static string str2559 {
            get {
                return ResourceManager.GetString("str2559", resourceCulture);
            }
        }
        
        internal static string str2560 {
            get {
                return ResourceManager.GetString("str2560", resourceCulture);
            }
        }
        
        internal static string str2561 {
            get {
                return ResourceManager.GetString("str2561", resourceCulture);
            }
        }
        
        internal static string str2562 {
            get {
                return ResourceManager.GetString("str2562", resourceCulture);
            }
        }
        
        internal static string str2563 {
            get {
                return ResourceManager.GetString("str2563", resourceCulture);
            }
        }
        
        internal static string str2564 {
            get {
                return ResourceManager.GetString("str2564", resourceCulture);
            }
        }
        
        internal static string str2565 {
            get {
                return ResourceManager.GetString("str2565", resourceCulture);
            }
        }
        
        internal static string str2566 {
            get {
                return ResourceManager.GetString("str2566", resourceCulture);
            }
        }
        
        internal static string str2567 {
            get {
                return ResourceManager.GetString("str2567", resourceCulture);
            }
        }
        
        internal static string str2568 {
            get {
                return ResourceManager.GetString("str2568", resourceCulture);
            }
        }
        
        internal static string str2569 {
            get {
                return ResourceManager.GetString("str2569", resourceCulture);
            }
        }
        
        internal static string str2600 {
            get {
                return ResourceManager.GetString("str2600", resourceCulture);
            }
        }
        
        internal static string str2601 {
            get {
                return ResourceManager.GetString("str2601", resourceCulture);
            }
        }
        
        internal static string str2602 {
            get {
                return ResourceManager.GetString("str2602", resourceCulture);
            }
        }
        
        internal static string str2603 {
            get {
                return ResourceManager.GetString("str2603", resourceCulture);
            }
        }
        
        internal static string str2650 {
            get {
                return ResourceManager.GetString("str2650", resourceCulture);
            }
        }
        
        internal static string str2651 {
            get {
                return ResourceManager.GetString("str2651", resourceCulture);
            }
        }
        
        internal static string str2652 {
            get {
                return ResourceManager.GetString("str2652", resourceCulture);
            }
        }
        
        internal static string str2700 {
            get {
                return ResourceManager.GetString("str2700", resourceCulture);
            }
        }
        
        internal static string str2701 {
            get {
                return ResourceManager.GetString("str2701", resourceCulture);
            }
        }
        
        internal static string str2702 {
            get {
                return ResourceManager.GetString("str2702", resourceCulture);
            }
        }
        
        internal static string str2703 {
            get {
                return ResourceManager.GetString("str2703", resourceCulture);
            }
        }
        
        internal static string str2704 {
            get {
                return ResourceManager.GetString("str2704", resourceCulture);
            }
        }
        
        internal static string str2705 {
            get {
                return ResourceManager.GetString("str2705", resourceCulture);
            }
        }
        
        internal static string str2706 {
            get {
                return ResourceManager.GetString("str2706", resourceCulture);
            }
        }
        
        internal static string str2707 {
            get {
                return ResourceManager.GetString("str2707", resourceCulture);
            }
        }
        
        internal static string str2708 {
            get {
                return ResourceManager.GetString("str2708", resourceCulture);
            }
        }
        
        internal static string str2709 {
            get {
                return ResourceManager.GetString("str2709", resourceCulture);
            }
        }
        
        internal static string str2710 {
            get {
                return ResourceManager.GetString("str2710", resourceCulture);
            }
        }
        
        internal static string str2711 {
            get {
                return ResourceManager.GetString("str2711", resourceCulture);
            }
        }
        
        internal static string str2712 {
            get {
                return ResourceManager.GetString("str2712", resourceCulture);
            }
        }
        
        internal static string str2713 {
            get {
                return ResourceManager.GetString("str2713", resourceCulture);
            }
        }
        
        internal static string str2714 {
            get {
                return ResourceManager.GetString("str2714", resourceCulture);
            }
        }
        
        internal static string str2715 {
            get {
                return ResourceManager.GetString("str2715", resourceCulture);
            }
        }
        
        internal static string str2716 {
            get {
                return ResourceManager.GetString("str2716", resourceCulture);
            }
        }
        
        internal static string str2717 {
            get {
                return ResourceManager.GetString("str2717", resourceCulture);
            }
        }
        
        internal static string str2718 {
            get {
                return ResourceManager.GetString("str2718", resourceCulture);
            }
        }
        
        internal static string str2719 {
            get {
                return ResourceManager.GetString("str2719", resourceCulture);
            }
        }
        
        internal static string str2720 {
            get {
                return ResourceManager.GetString("str2720", resourceCulture);
            }
        }
        
        internal static string str2721 {
            get {
                return ResourceManager.GetString("str2721", resourceCulture);
            }
        }
        
        internal static string str2722 {
            get {
                return ResourceManager.GetString("str2722", resourceCulture);
            }
        }
        
        internal static string str2723 {
            get {
                return ResourceManager.GetString("str2723", resourceCulture);
            }
        }
        
        internal static string str2724 {
            get {
                return ResourceManager.GetString("str2724", resourceCulture);
            }
        }
        
        internal static string str2725 {
            get {
                return ResourceManager.GetString("str2725", resourceCulture);
            }
        }
        
        internal static string str2726 {
            get {
                return ResourceManager.GetString("str2726", resourceCulture);
            }
        }
        
        internal static string str2727 {
            get {
                return ResourceManager.GetString("str2727", resourceCulture);
            }
        }
        
        internal static string str2728 {
            get {
                return ResourceManager.GetString("str2728", resourceCulture);
            }
        }
        
        internal static string str2729 {
            get {
                return ResourceManager.GetString("str2729", resourceCulture);
            }
        }
        
        internal static string str2730 {
            get {
                return ResourceManager.GetString("str2730", resourceCulture);
            }
        }
        
        internal static string str2731 {
            get {
                return ResourceManager.GetString("str2731", resourceCulture);
            }
        }
        
        internal static string str2732 {
            get {
                return ResourceManager.GetString("str2732", resourceCulture);
            }
        }
        
        internal static string str2733 {
            get {
                return ResourceManager.GetString("str2733", resourceCulture);
            }
        }
        
        internal static string str2734 {
            get {
                return ResourceManager.GetString("str2734", resourceCulture);
            }
        }
        
        internal static string str2735 {
            get {
                return ResourceManager.GetString("str2735", resourceCulture);
            }
        }
        
        internal static string str2736 {
            get {
                return ResourceManager.GetString("str2736", resourceCulture);
            }
        }
        
        internal static string str2737 {
            get {
                return ResourceManager.GetString("str2737", resourceCulture);
            }
        }
        
        internal static string str2738 {
            get {
                return ResourceManager.GetString("str2738", resourceCulture);
            }
        }
        
        internal static string str2739 {
            get {
                return ResourceManager.GetString("str2739", resourceCulture);
            }
        }
        
        internal static string str2740 {
            get {
                return ResourceManager.GetString("str2740", resourceCulture);
            }
        }
        
        internal static string str2741 {
            get {
                return ResourceManager.GetString("str2741", resourceCulture);
            }
        }
        
        internal static string str2742 {
            get {
                return ResourceManager.GetString("str2742", resourceCulture);
            }
        }
        
        internal static string str2750 {
            get {
                return ResourceManager.GetString("str2750", resourceCulture);
            }
        }
        
        internal static string str2751 {
            get {
                return ResourceManager.GetString("str2751", resourceCulture);
            }
        }
        
        internal static string str2752 {
            get {
                return ResourceManager.GetString("str2752", resourceCulture);
            }
        }
        
        internal static string str2753 {
            get {
                return ResourceManager.GetString("str2753", resourceCulture);
            }
        }
        
        internal static string str2754 {
            get {
                return ResourceManager.GetString("str2754", resourceCulture);
            }
        }
        
        internal static string str2755 {
            get {
                return ResourceManager.GetString("str2755", resourceCulture);
            }
        }
        
        internal static string str2756 {
            get {
                return ResourceManager.GetString("str2756", resourceCulture);
            }
        }
        
        internal static string str2757 {
            get {
                return ResourceManager.GetString("str2757", resourceCulture);
            }
        }
        
        internal static string str2758 {
            get {
                return ResourceManager.GetString("str2758", resourceCulture);
            }
        }
        
        internal static string str2759 {
            get {
                return ResourceManager.GetString("str2759", resourceCulture);
            }
        }
        
        internal static string str2760 {
            get {
                return ResourceManager.GetString("str2760", resourceCulture);
            }
        }
        
        internal static string str2761 {
            get {
                return ResourceManager.GetString("str2761", resourceCulture);
            }
        }
        
        internal static string str2762 {
            get {
                return ResourceManager.GetString("str2762", resourceCulture);
            }
        }
        
        internal static string str2763 {
            get {
                return ResourceManager.GetString("str2763", resourceCulture);
            }
        }
        
        internal static string str2764 {
            get {
                return ResourceManager.GetString("str2764", resourceCulture);
            }
        }
        
        internal static string str2765 {
            get {
                return ResourceManager.GetString("str2765", resourceCulture);
            }
        }
        
        internal static string str2783 {
            get {
                return ResourceManager.GetString("str2783", resourceCulture);
            }
        }
        
        internal static string str2790 {
            get {
                return ResourceManager.GetString("str2790", resourceCulture);
            }
        }
        
        internal static string str2791 {
            get {
                return ResourceManager.GetString("str2791", resourceCulture);
            }
        }
        
        internal static string str2792 {
            get {
                return ResourceManager.GetString("str2792", resourceCulture);
            }
        }
        
        internal static string str2793 {
            get {
                return ResourceManager.GetString("str2793", resourceCulture);
            }
        }
        
        internal static string str2794 {
            get {
                return ResourceManager.GetString("str2794", resourceCulture);
            }
        }
        
        internal static string str2795 {
            get {
                return ResourceManager.GetString("str2795", resourceCulture);
            }
        }
        
        internal static string str2800 {
            get {
                return ResourceManager.GetString("str2800", resourceCulture);
            }
        }
        
        internal static string str2801 {
            get {
                return ResourceManager.GetString("str2801", resourceCulture);
            }
        }
        
        internal static string str2802 {
            get {
                return ResourceManager.GetString("str2802", resourceCulture);
            }
        }
        
        internal static string str2803 {
            get {
                return ResourceManager.GetString("str2803", resourceCulture);
            }
        }
        
        internal static string str2804 {
            get {
                return ResourceManager.GetString("str2804", resourceCulture);
            }
        }
        
        internal static string str2810 {
            get {
                return ResourceManager.GetString("str2810", resourceCulture);
            }
        }
        
        internal static string str2811 {
            get {
                return ResourceManager.GetString("str2811", resourceCulture);
            }
        }
        
        internal static string str2812 {
            get {
                return ResourceManager.GetString("str2812", resourceCulture);
            }
        }
        
        internal static string str2813 {
            get {
                return ResourceManager.GetString("str2813", resourceCulture);
            }
        }
        
        internal static string str2814 {
            get {
                return ResourceManager.GetString("str2814", resourceCulture);
            }
        }
        
        internal static string str2815 {
            get {
                return ResourceManager.GetString("str2815", resourceCulture);
            }
        }
        
        internal static string str2816 {
            get {
                return ResourceManager.GetString("str2816", resourceCulture);
            }
        }
        
        internal static string str2817 {
            get {
                return ResourceManager.GetString("str2817", resourceCulture);
            }
        }
        
        internal static string str2818 {
            get {
                return ResourceManager.GetString("str2818", resourceCulture);
            }
        }
        
        internal static string str2819 {
            get {
                return ResourceManager.GetString("str2819", resourceCulture);
            }
        }
        
        internal static string str2820 {
            get {
                return ResourceManager.GetString("str2820", resourceCulture);
            }
        }
        
        internal static string str2821 {
            get {
                return ResourceManager.GetString("str2821", resourceCulture);
            }
        }
        
        internal static string str2822 {
            get {
                return ResourceManager.GetString("str2822", resourceCulture);
            }
        }
        
        internal static string str2823 {
            get {
                return ResourceManager.GetString("str2823", resourceCulture);
            }
        }
        
        internal static string str2824 {
            get {
                return ResourceManager.GetString("str2824", resourceCulture);
            }
        }
        
        internal static string str2825 {
            get {
                return ResourceManager.GetString("str2825", resourceCulture);
            }
        }
        
        internal static string str2826 {
            get {
                return ResourceManager.GetString("str2826", resourceCulture);
            }
        }
        
        internal static string str2827 {
            get {
                return ResourceManager.GetString("str2827", resourceCulture);
            }
        }
        
        internal static string str2828 {
            get {
                return ResourceManager.GetString("str2828", resourceCulture);
            }
        }
        
        internal static string str2829 {
            get {
                return ResourceManager.GetString("str2829", resourceCulture);
            }
        }
        
        internal static string str2830 {
            get {
                return ResourceManager.GetString("str2830", resourceCulture);
            }
        }
        
        internal static string str2831 {
            get {
                return ResourceManager.GetString("str2831", resourceCulture);
            }
        }
        
        internal static string str2832 {
            get {
                return ResourceManager.GetString("str2832", resourceCulture);
            }
        }
        
        internal static string str2833 {
            get {
                return ResourceManager.GetString("str2833", resourceCulture);
            }
        }
        
        internal static string str2834 {
            get {
                return ResourceManager.GetString("str2834", resourceCulture);
            }
        }
        
        internal static string str2835 {
            get {
                return ResourceManager.GetString("str2835", resourceCulture);
            }
        }
        
        internal static string str2836 {
            get {
                return ResourceManager.GetString("str2836", resourceCulture);
            }
        }
        
        internal static string str2837 {
            get {
                return ResourceManager.GetString("str2837", resourceCulture);
            }
        }
        
        internal static string str2838 {
            get {
                return ResourceManager.GetString("str2838", resourceCulture);
            }
        }
        
        internal static string str2839 {
            get {
                return ResourceManager.GetString("str2839", resourceCulture);
            }
        }
        
        internal static string str2840 {
            get {
                return ResourceManager.GetString("str2840", resourceCulture);
            }
        }
        
        internal static string str2841 {
            get {
                return ResourceManager.GetString("str2841", resourceCulture);
            }
        }
        
        internal static string str2870 {
            get {
                return ResourceManager.GetString("str2870", resourceCulture);
            }
        }
        
        internal static string str2871 {
            get {
                return ResourceManager.GetString("str2871", resourceCulture);
            }
        }
        
        internal static string str2881 {
            get {
                return ResourceManager.GetString("str2881", resourceCulture);
            }
        }
        
        internal static string str2882 {
            get {
                return ResourceManager.GetString("str2882", resourceCulture);
            }
        }
        
        internal static string str2890 {
            get {
                return ResourceManager.GetString("str2890", resourceCulture);
            }
        }
        
        internal static string str2891 {
            get {
                return ResourceManager.GetString("str2891", resourceCulture);
            }
        }
        
        internal static string str2892 {
            get {
                return ResourceManager.GetString("str2892", resourceCulture);
            }
        }
        
        internal static string str2893 {
            get {
                return ResourceManager.GetString("str2893", resourceCulture);
            }
        }
        
        internal static string str2894 {
            get {
                return ResourceManager.GetString("str2894", resourceCulture);
            }
        }
        
        internal static string str2895 {
            get {
                return ResourceManager.GetString("str2895", resourceCulture);
            }
        }
        
        internal static string str2896 {
            get {
                return ResourceManager.GetString("str2896", resourceCulture);
            }
        }
        
        internal static string str3100 {
            get {
                return ResourceManager.GetString("str3100", resourceCulture);
            }
        }
        
        internal static string str3101 {
            get {
                return ResourceManager.GetString("str3101", resourceCulture);
            }
        }
        
        internal static string str3102 {
            get {
                return ResourceManager.GetString("str3102", resourceCulture);
            }
        }
        
        internal static string str3103 {
            get {
                return ResourceManager.GetString("str3103", resourceCulture);
            }
        }
        
        internal static string str3104 {
            get {
                return ResourceManager.GetString("str3104", resourceCulture);
            }
        }
        
        internal static string str3105 {
            get {
                return ResourceManager.GetString("str3105", resourceCulture);
            }
        }
        
        internal static string str3202 {
            get {
                return ResourceManager.GetString("str3202", resourceCulture);
            }
        }
        
        internal static string str3204 {
            get {
                return ResourceManager.GetString("str3204", resourceCulture);
            }
        }
        
        internal static string str3207 {
            get {
                return ResourceManager.GetString("str3207", resourceCulture);
            }
        }
        
        internal static string str3217 {
            get {
                return ResourceManager.GetString("str3217", resourceCulture);
            }
        }
        
        internal static string str3300 {
            get {
                return ResourceManager.GetString("str3300", resourceCulture);
            }
        }
        
        internal static string str3301 {
            get {
                return ResourceManager.GetString("str3301", resourceCulture);
            }
        }
        
        internal static string str3302 {
            get {
                return ResourceManager.GetString("str3302", resourceCulture);
            }
        }
        
        internal static string str3303 {
            get {
                return ResourceManager.GetString("str3303", resourceCulture);
            }
        }
        
        internal static string str3400 {
            get {
                return ResourceManager.GetString("str3400", resourceCulture);
            }
        }
        
        internal static string str3500 {
            get {
                return ResourceManager.GetString("str3500", resourceCulture);
            }
        }
        
        internal static string str3501 {
            get {
                return ResourceManager.GetString("str3501", resourceCulture);
            }
        }
        
        internal static string str3502 {
            get {
                return ResourceManager.GetString("str3502", resourceCulture);
            }
        }
        
        internal static string str3503 {
            get {
                return ResourceManager.GetString("str3503", resourceCulture);
            }
        }
        
        internal static string str3504 {
            get {
                return ResourceManager.GetString("str3504", resourceCulture);
            }
        }
        
        internal static string str3505 {
            get {
                return ResourceManager.GetString("str3505", resourceCulture);
            }
        }
        
        internal static string str3506 {
            get {
                return ResourceManager.GetString("str3506", resourceCulture);
            }
        }
        
        internal static string str3507 {
            get {
                return ResourceManager.GetString("str3507", resourceCulture);
            }
        }
        
        internal static string str3508 {
            get {
                return ResourceManager.GetString("str3508", resourceCulture);
            }
        }
        
        internal static string str3600 {
            get {
                return ResourceManager.GetString("str3600", resourceCulture);
            }
        }
        
        internal static string str3601 {
            get {
                return ResourceManager.GetString("str3601", resourceCulture);
            }
        }
        
        internal static string str3602 {
            get {
                return ResourceManager.GetString("str3602", resourceCulture);
            }
        }
        
        internal static string str3700 {
            get {
                return ResourceManager.GetString("str3700", resourceCulture);
            }
        }
        
        internal static string str3701 {
            get {
                return ResourceManager.GetString("str3701", resourceCulture);
            }
        }
        
        internal static string str3702 {
            get {
                return ResourceManager.GetString("str3702", resourceCulture);
            }
        }
        
        internal static string str3703 {
            get {
                return ResourceManager.GetString("str3703", resourceCulture);
            }
        }
        
        internal static string str3704 {
            get {
                return ResourceManager.GetString("str3704", resourceCulture);
            }
        }
        
        internal static string str3705 {
            get {
                return ResourceManager.GetString("str3705", resourceCulture);
            }
        }
        
        internal static string str3706 {
            get {
                return ResourceManager.GetString("str3706", resourceCulture);
            }
        }
        
        internal static string str3707 {
            get {
                return ResourceManager.GetString("str3707", resourceCulture);
            }
        }
        
        internal static string str3708 {
            get {
                return ResourceManager.GetString("str3708", resourceCulture);
            }
        }
        
        internal static string str3709 {
            get {
                return ResourceManager.GetString("str3709", resourceCulture);
            }
        }
        
        internal static string str3710 {
            get {
                return ResourceManager.GetString("str3710", resourceCulture);
            }
        }
        
        internal static string str3711 {
            get {
                return ResourceManager.GetString("str3711", resourceCulture);
            }
        }
        
        internal static string str3712 {
            get {
                return ResourceManager.GetString("str3712", resourceCulture);
            }
        }
        
        internal static string str3713 {
            get {
                return ResourceManager.GetString("str3713", resourceCulture);
            }
        }
        
        internal static string str3714 {
            get {
                return ResourceManager.GetString("str3714", resourceCulture);
            }
        }
        
        internal static string str3715 {
            get {
                return ResourceManager.GetString("str3715", resourceCulture);
            }
        }
        
        internal static string str3716 {
            get {
                return ResourceManager.GetString("str3716", resourceCulture);
            }
        }
        
        internal static string str3717 {
            get {
                return ResourceManager.GetString("str3717", resourceCulture);
            }
        }
        
        internal static string str3718 {
            get {
                return ResourceManager.GetString("str3718", resourceCulture);
            }
        }
        
        internal static string str3719 {
            get {
                return ResourceManager.GetString("str3719", resourceCulture);
            }
        }
        
        internal static string str3720 {
            get {
                return ResourceManager.GetString("str3720", resourceCulture);
            }
        }
        
        internal static string str3721 {
            get {
                return ResourceManager.GetString("str3721", resourceCulture);
            }
        }
        
        internal static string str3722 {
            get {
                return ResourceManager.GetString("str3722", resourceCulture);
            }
        }
        
        internal static string str3723 {
            get {
                return ResourceManager.GetString("str3723", resourceCulture);
            }
        }
        
        internal static string str3724 {
            get {
                return ResourceManager.GetString("str3724", resourceCulture);
            }
        }
        
        internal static string str3725 {
            get {
                return ResourceManager.GetString("str3725", resourceCulture);
            }
        }
        
        internal static string str3726 {
            get {
                return ResourceManager.GetString("str3726", resourceCulture);
            }
        }
        
        internal static string str3800 {
            get {
                return ResourceManager.GetString("str3800", resourceCulture);
            }
        }
        
        internal static string str3801 {
            get {
                return ResourceManager.GetString("str3801", resourceCulture);
            }
        }
        
        internal static string str3802 {
            get {
                return ResourceManager.GetString("str3802", resourceCulture);
            }
        }
        
        internal static string str4000 {
            get {
                return ResourceManager.GetString("str4000", resourceCulture);
            }
        }
        
        internal static string str4001 {
            get {
                return ResourceManager.GetString("str4001", resourceCulture);
            }
        }
        
        internal static string str4002 {
            get {
                return ResourceManager.GetString("str4002", resourceCulture);
            }
        }
        
        internal static string str4003 {
            get {
                return ResourceManager.GetString("str4003", resourceCulture);
            }
        }
        
        internal static string str4004 {
            get {
                return ResourceManager.GetString("str4004", resourceCulture);
            }
        }
        
        internal static string str4005 {
            get {
                return ResourceManager.GetString("str4005", resourceCulture);
            }
        }
        
        internal static string str4006 {
            get {
                return ResourceManager.GetString("str4006", resourceCulture);
            }
        }
        
        internal static string str4007 {
            get {
                return ResourceManager.GetString("str4007", resourceCulture);
            }
        }
        
        internal static string str4008 {
            get {
                return ResourceManager.GetString("str4008", resourceCulture);
            }
        }
        
        internal static string str4009 {
            get {
                return ResourceManager.GetString("str4009", resourceCulture);
            }
        }
        
        internal static string str4010 {
            get {
                return ResourceManager.GetString("str4010", resourceCulture);
            }
        }
        
        internal static string str4012 {
            get {
                return ResourceManager.GetString("str4012", resourceCulture);
            }
        }
        
        internal static string str4015 {
            get {
                return ResourceManager.GetString("str4015", resourceCulture);
            }
        }
        
        internal static string str4018 {
            get {
                return ResourceManager.GetString("str4018", resourceCulture);
            }
        }
        
        internal static string str4019 {
            get {
                return ResourceManager.GetString("str4019", resourceCulture);
            }
        }
        
        internal static string str4020 {
            get {
                return ResourceManager.GetString("str4020", resourceCulture);
            }
        }
        
        internal static string str4021 {
            get {
                return ResourceManager.GetString("str4021", resourceCulture);
            }
        }
        
        internal static string str4022 {
            get {
                return ResourceManager.GetString("str4022", resourceCulture);
            }
        }
        
        internal static string str4023 {
            get {
                return ResourceManager.GetString("str4023", resourceCulture);
            }
        }
        
        internal static string str4024 {
            get {
                return ResourceManager.GetString("str4024", resourceCulture);
            }
        }
        
        internal static string str4025 {
            get {
                return ResourceManager.GetString("str4025", resourceCulture);
            }
        }
        
        internal static string str4026 {
            get {
                return ResourceManager.GetString("str4026", resourceCulture);
            }
        }
        
        internal static string str4030 {
            get {
                return ResourceManager.GetString("str4030", resourceCulture);
            }
        }
        
        internal static string str4032 {
            get {
                return ResourceManager.GetString("str4032", resourceCulture);
            }
        }
        
        internal static string str4033 {
            get {
                return ResourceManager.GetString("str4033", resourceCulture);
            }
        }
        
        internal static string str4035 {
            get {
                return ResourceManager.GetString("str4035", resourceCulture);
            }
        }
        
        internal static string str4036 {
            get {
                return ResourceManager.GetString("str4036", resourceCulture);
            }
        }
        
        internal static string str4037 {
            get {
                return ResourceManager.GetString("str4037", resourceCulture);
            }
        }
        
        internal static string str4040 {
            get {
                return ResourceManager.GetString("str4040", resourceCulture);
            }
        }
        
        internal static string str4041 {
            get {
                return ResourceManager.GetString("str4041", resourceCulture);
            }
        }
        
        internal static string str4042 {
            get {
                return ResourceManager.GetString("str4042", resourceCulture);
            }
        }
        
        internal static string str4045 {
            get {
                return ResourceManager.GetString("str4045", resourceCulture);
            }
        }
        
        internal static string str4046 {
            get {
                return ResourceManager.GetString("str4046", resourceCulture);
            }
        }
        
        internal static string str4047 {
            get {
                return ResourceManager.GetString("str4047", resourceCulture);
            }
        }
        
        internal static string str4050 {
            get {
                return ResourceManager.GetString("str4050", resourceCulture);
            }
        }
        
        internal static string str4051 {
            get {
                return ResourceManager.GetString("str4051", resourceCulture);
            }
        }
        
        internal static string str4059 {
            get {
                return ResourceManager.GetString("str4059", resourceCulture);
            }
        }
        
        internal static string str4060 {
            get {
                return ResourceManager.GetString("str4060", resourceCulture);
            }
        }
        
        internal static string str4061 {
            get {
                return ResourceManager.GetString("str4061", resourceCulture);
            }
        }
        
        internal static string str4062 {
            get {
                return ResourceManager.GetString("str4062", resourceCulture);
            }
        }
        
        internal static string str4063 {
            get {
                return ResourceManager.GetString("str4063", resourceCulture);
            }
        }
        
        internal static string str4064 {
            get {
                return ResourceManager.GetString("str4064", resourceCulture);
            }
        }
        
        internal static string str4065 {
            get {
                return ResourceManager.GetString("str4065", resourceCulture);
            }
        }
        
        internal static string str4066 {
            get {
                return ResourceManager.GetString("str4066", resourceCulture);
            }
        }
        
        internal static string str4067 {
            get {
                return ResourceManager.GetString("str4067", resourceCulture);
            }
        }
        
        internal static string str4070 {
            get {
                return ResourceManager.GetString("str4070", resourceCulture);
            }
        }
        
        internal static string str4071 {
            get {
                return ResourceManager.GetString("str4071", resourceCulture);
            }
        }
        
        internal static string str4072 {
            get {
                return ResourceManager.GetString("str4072", resourceCulture);
            }
        }
        
        internal static string str4073 {
            get {
                return ResourceManager.GetString("str4073", resourceCulture);
            }
        }
        
        internal static string str4074 {
            get {
                return ResourceManager.GetString("str4074", resourceCulture);
            }
        }
        
        internal static string str4080 {
            get {
                return ResourceManager.GetString("str4080", resourceCulture);
            }
        }
        
        internal static string str4081 {
            get {
                return ResourceManager.GetString("str4081", resourceCulture);
            }
        }
        
        internal static string str4082 {
            get {
                return ResourceManager.GetString("str4082", resourceCulture);
            }
        }
        
        internal static string str4083 {
            get {
                return ResourceManager.GetString("str4083", resourceCulture);
            }
        }
        
        internal static string str4086 {
            get {
                return ResourceManager.GetString("str4086", resourceCulture);
            }
        }
        
        internal static string str4087 {
            get {
                return ResourceManager.GetString("str4087", resourceCulture);
            }
        }
        
        internal static string str4088 {
            get {
                return ResourceManager.GetString("str4088", resourceCulture);
            }
        }
        
        internal static string str4089 {
            get {
                return ResourceManager.GetString("str4089", resourceCulture);
            }
        }
        
        internal static string str4090 {
            get {
                return ResourceManager.GetString("str4090", resourceCulture);
            }
        }
        
        internal static string str4091 {
            get {
                return ResourceManager.GetString("str4091", resourceCulture);
            }
        }
        
        internal static string str4092 {
            get {
                return ResourceManager.GetString("str4092", resourceCulture);
            }
        }
        
        internal static string str4100 {
            get {
                return ResourceManager.GetString("str4100", resourceCulture);
            }
        }
        
        internal static string str4101 {
            get {
                return ResourceManager.GetString("str4101", resourceCulture);
            }
        }
        
        internal static string str4102 {
            get {
                return ResourceManager.GetString("str4102", resourceCulture);
            }
        }
        
        internal static string str4103 {
            get {
                return ResourceManager.GetString("str4103", resourceCulture);
            }
        }
        
        internal static string str4104 {
            get {
                return ResourceManager.GetString("str4104", resourceCulture);
            }
        }
        
        internal static string str4105 {
            get {
                return ResourceManager.GetString("str4105", resourceCulture);
            }
        }
        
        internal static string str4106 {
            get {
                return ResourceManager.GetString("str4106", resourceCulture);
            }
        }
        
        internal static string str4110 {
            get {
                return ResourceManager.GetString("str4110", resourceCulture);
            }
        }
        
        internal static string str4111 {
            get {
                return ResourceManager.GetString("str4111", resourceCulture);
            }
        }
        
        internal static string str4112 {
            get {
                return ResourceManager.GetString("str4112", resourceCulture);
            }
        }
        
        internal static string str4113 {
            get {
                return ResourceManager.GetString("str4113", resourceCulture);
            }
        }
        
        internal static string str4114 {
            get {
                return ResourceManager.GetString("str4114", resourceCulture);
            }
        }
        
        internal static string str4115 {
            get {
                return ResourceManager.GetString("str4115", resourceCulture);
            }
        }
        
        internal static string str4116 {
            get {
                return ResourceManager.GetString("str4116", resourceCulture);
            }
        }
    }
}
