/*
 * Maps a panel model code to its family, its display name and the hardware it carries onboard.
 * Each query is a static switch over PanelModel, so a caller passes a model and gets back a bool,
 * a family or a string. The only shared state is the ModelliDefender name table. The enum's
 * numeric values line up with positions in that table, and GetModelloCentraleString indexes it
 * directly.
 */
namespace Pelromex
{
    public static class Utils
    {
        /// <summary>
        /// Members take implicit values 0 to 14, so the MODEL_UNSUPPORTED placeholders hold each
        /// real model at a fixed number; Unknown is pinned at 15, the slot right after
        /// SPECIALIST_64.
        /// </summary>
        public enum PanelModel
        {
            MODEL_UNSUPPORTED_0,
            MODEL_UNSUPPORTED_1,
            MODEL_UNSUPPORTED_2,
            DEFENDER_64,
            DEFENDER_12,
            DEFENDER_8,
            DEFENDER_64T,
            DEFENDER_HYBRID,
            MODEL_UNSUPPORTED_8,
            MODEL_UNSUPPORTED_9,
            DEFENDER_WEB,
            DEFENDER_HYBRID_WEB,
            DEFENDER_24,
            SPECIALIST_32,
            SPECIALIST_64,
            Unknown = 15
        };

        public enum PanelFamily
        {
            CE64,
            DEFENDER,
            CT,
            Unknown = 255
        }

        /// <summary>
        /// Holds 16 names, where index i is the name for PanelModel value i. For example,
        /// DEFENDER_24 is 12 and gives "DEFENDER 24", and SPECIALIST_32 is 13 and gives "Specialist
        /// 8-32". Placeholder slots read "Unknown", so reordering either the enum or this array
        /// breaks the pairing.
        /// </summary>
        public static string[] ModelliDefender = {
            "Unknown",
            "Unknown",
            "Unknown",
            "DEFENDER 64",
            "DEFENDER 12",
            "DEFENDER 8",
            "DEFENDER 64T",
            "DEFENDER HYBRID",
            "Unknown",
            "Unknown",
            "DEFENDER WEB",
            "DEFENDER HYBRID WEB",
            "DEFENDER 24",
            "Specialist 8-32",
            "Specialist 8-64",
            "Unknown"
        };

        public static int PrimaVersioneEvo() => 10;

        /// <summary>
        /// Returns false for every model; the argument is not read.
        /// </summary>
        public static bool IsCentraleMultiarea(PanelModel modello) => false;

        /// <summary>
        /// Every Defender and Specialist model maps to DEFENDER, and placeholders or Unknown map to
        /// Unknown, so this method never produces CE64 or CT.
        /// </summary>
        public static PanelFamily GetFamigliaCentrale(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER_12:
                case PanelModel.DEFENDER_24:
                case PanelModel.DEFENDER_64:
                case PanelModel.DEFENDER_64T:
                case PanelModel.DEFENDER_8:
                case PanelModel.DEFENDER_HYBRID:
                case PanelModel.DEFENDER_HYBRID_WEB:
                case PanelModel.DEFENDER_WEB:
                case PanelModel.SPECIALIST_32:
                case PanelModel.SPECIALIST_64:
                    return PanelFamily.DEFENDER;

                default:
                    return PanelFamily.Unknown;
            }
        }

        /// <summary>
        /// Uses the same case list as GetFamigliaCentrale, so only named models reach the array
        /// lookup. Placeholders, Unknown and out-of-range casts such as (PanelModel)20 return the
        /// empty string and never index the array.
        /// </summary>
        public static string GetModelloCentraleString(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER_12:
                case PanelModel.DEFENDER_24:
                case PanelModel.DEFENDER_64:
                case PanelModel.DEFENDER_64T:
                case PanelModel.DEFENDER_8:
                case PanelModel.DEFENDER_HYBRID:
                case PanelModel.DEFENDER_HYBRID_WEB:
                case PanelModel.DEFENDER_WEB:
                case PanelModel.SPECIALIST_32:
                case PanelModel.SPECIALIST_64:
                    return ModelliDefender[(int)modello];

                default:
                    return "";
            }
        }

        /// <summary>
        /// Only DEFENDER_8 reports four onboard lines.
        /// </summary>
        public static bool Has_4_Lines_Onboard(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER_8:
                    return true;

                default:
                    return false;
            }
        }

        /// <summary>
        /// DEFENDER_12 and DEFENDER_8 count as base models.
        /// </summary>
        public static bool Is_Base_Model(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER_12:
                case PanelModel.DEFENDER_8:
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// SPECIALIST_32 is both a base pro and a pro model, while SPECIALIST_64 passes only
        /// Is_Pro_Model.
        /// </summary>
        public static bool Is_Base_Pro_Model(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.SPECIALIST_32:
                    return true;
                default:
                    return false;
            }
        }

        public static bool Is_Pro_Model(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.SPECIALIST_32:
                case PanelModel.SPECIALIST_64:
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// These flags overlap: DEFENDER_HYBRID_WEB answers true here and in Has_Modlan_Onboard and
        /// Has_Wireless_Onboard, while DEFENDER_64T has a keyboard only.
        /// </summary>
        public static bool Has_Keyboard_Onboard(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER_64T:
                case PanelModel.DEFENDER_HYBRID:
                case PanelModel.DEFENDER_HYBRID_WEB:
                case PanelModel.DEFENDER_WEB:
                    return true;

                default:
                    return false;
            }
        }

        /// <summary>
        /// Only the two WEB variants report this module onboard.
        /// </summary>
        public static bool Has_Modlan_Onboard(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER_HYBRID_WEB:
                case PanelModel.DEFENDER_WEB:
                    return true;
                default:
                    return false;
            }
        }

        /// <summary>
        /// Only the two HYBRID variants report onboard wireless.
        /// </summary>
        public static bool Has_Wireless_Onboard(PanelModel modello)
        {
            switch (modello)
            {
                case PanelModel.DEFENDER_HYBRID:
                case PanelModel.DEFENDER_HYBRID_WEB:
                    return true;

                default:
                    return false;
            }
        }
    }
}
