/*
 * Holds the current project's settings as static string properties, so all callers in the process
 * read and write one shared set of values. Each property is a plain get/set over its own private
 * static field. Nothing is parsed, checked or converted, and a property that was never set reads
 * as null. Numeric-looking values therefore arrive as text and must be parsed by whoever uses
 * them. TCPcomSingle reads Transp_name to choose which hipap telegrams it accepts.
 */
namespace CatenaryPlot
{
    /// <summary>
    /// The class has no instance members; creating an instance gives no separate copy of the
    /// settings, since all state is static.
    /// </summary>
    internal class Project
    {
        /// <summary>
        /// Backing fields for the properties below, one each. As statics they start as null and
        /// keep their last value until the process ends.
        /// </summary>
        private static string minTopAngle;
        private static string mbr;
        private static string rxf_n;
        private static string rxf_e;
        private static string rxf_kp;
        private static string bds_n;
        private static string bds_e;
        private static string bds_depth;
        private static string sling_len;
        private static string riser_p1_len;
        private static string riser_p1_linden;
        private static string riser_p2_len;
        private static string riser_p2_linden;
        private static string riser_p2_checked;
        private static string riser_p3_len;
        private static string riser_p3_linden;
        private static string riser_p3_checked;
        private static string water_depth;
        private static string transp_name;
        private static string proj_name;
        private static string gpsoffset_x;
        private static string gpsoffset_y;
        private static string gpsoffset_z;
        /// <summary>
        /// Stored as entered, so a value such as "12.5" stays text and the getter returns exactly
        /// the string that was set.
        /// </summary>
        public static string MinTopAngle
        {
            get
            {
                return minTopAngle;
            }
            set
            {
                minTopAngle = value;
            }
        }
        public static string Mbr 
        {
            get 
            { 
                return mbr; 
            }
            set 
            { 
                mbr = value; 
            } 
        }
        /// <summary>
        /// The three Rxf_ values are independent: setting one leaves the others unchanged, so a
        /// caller updating them together must set each.
        /// </summary>
        public static string Rxf_n
        {
            get 
            {
                return rxf_n; 
            } 
            set 
            { 
                rxf_n = value; 
            } 
        }
        public static string Rxf_e
        {
            get
            {
                return rxf_e;
            }
            set
            {
                rxf_e = value;
            }
        }
        public static string Rxf_kp
        {
            get
            {
                return rxf_kp;
            }
            set
            {
                rxf_kp = value;
            }
        }
        /// <summary>
        /// Bds_n, Bds_e and Bds_depth follow the same pattern, as raw strings with no unit or range
        /// enforced here.
        /// </summary>
        public static string Bds_n 
        {
            get
            {
                return bds_n;
            }
            set
            {
                bds_n = value;
            }
        }
        public static string Bds_e
        {
            get
            {
                return bds_e;  
            }
            set
            {
                bds_e = value;
            }
        }
        public static string Bds_depth
        {
            get
            {
                return bds_depth;
            }
            set
            {
                bds_depth = value;
            }
        }

        public static string Sling_len
        {
            get
            {
                return sling_len;
            }
            set
            {
                sling_len = value;
            }
        }



        /// <summary>
        /// The p1 group has _len and _linden only; p2 and p3 also carry a _checked value.
        /// </summary>
        public static string Riser_p1_len
        {
            get
            {
                return riser_p1_len;
            }
            set
            {
                riser_p1_len = value;
            }
        }


        public static string Riser_p1_linden
        {
            get
            {
                return riser_p1_linden;
            }
            set
            {
                riser_p1_linden = value;
            }
        }

        public static string Riser_p2_len
        {
            get
            {
                return riser_p2_len;
            }
            set
            {
                riser_p2_len = value;
            }
        }

        public static string Riser_p2_linden
        {
            get
            {
                return riser_p2_linden;
            }
            set
            {
                riser_p2_linden = value;
            }
        }

        /// <summary>
        /// Kept as a string rather than a bool, so whatever text is stored comes back unchanged. A
        /// value that was never set is null and fails any equality test against a non-null string.
        /// </summary>
        public static string Riser_p2_checked
        {
            get
            {
                return riser_p2_checked;
            }
            set
            {
                riser_p2_checked = value;
            }
        }

        public static string Riser_p3_len
        {
            get
            {
                return riser_p3_len;
            }
            set
            {
                riser_p3_len = value;
            }
        }

        public static string Riser_p3_linden
        {
            get
            {
                return riser_p3_linden;
            }
            set
            {
                riser_p3_linden = value;
            }
        }

        public static string Riser_p3_checked
        {
            get
            {
                return riser_p3_checked;
            }
            set
            {
                riser_p3_checked = value;
            }
        }

        /// <summary>
        /// Stored apart from Bds_depth; this class does not relate the two.
        /// </summary>
        public static string Water_depth
        {
            get
            {
                return water_depth;
            }
            set
            {
                water_depth = value;
            }
        }
        /// <summary>
        /// TCPcomSingle.InputPulling compares field 2 of each hipap telegram with this value using
        /// ordinal, case-sensitive equality. While it is null or differs, no hipap position is
        /// stored.
        /// </summary>
        public static string Transp_name
        { 
            get 
            { 
                return transp_name; 
            } 
            set 
            { 
                transp_name = value; 
            } 
        }
        /// <summary>
        /// Setters accept null and empty strings alike, so a cleared field reads back exactly as it
        /// was set.
        /// </summary>
        public static string Proj_name
        {
            get
            {
                return proj_name;
            }
            set
            {
                proj_name = value;
            }
        }
        /// <summary>
        /// The x, y and z offsets are stored separately; nothing here keeps them set together or in
        /// any unit.
        /// </summary>
        public static string Gpsoffset_x
        { 
            get 
            { 
                return gpsoffset_x; 
            }
            set
            {
                gpsoffset_x = value;
            }
        }
        public static string Gpsoffset_y
        {
            get
            { 
                return gpsoffset_y; 
            }
            set 
            { 
                gpsoffset_y = value; 
            }
        }
        public static string Gpsoffset_z
        {
            get
            { 
                return gpsoffset_z;
            }
            set
            { 
                gpsoffset_z = value; 
            }
        }
    }
}
