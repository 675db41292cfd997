namespace DalroTia
{
    /// <summary>
    /// The codes the screens send with LoadFieldAction: 72 for a key press, 73 for a key down and
    /// 71 for leaving a field; the key press is the one the field handlers screen with vbKeyPrs.
    /// </summary>
    internal static class modGeneral
    {
        internal static class MC_ACTIONS
        {
            public const short LOSTFOCUS = 71;
            public const short KEYPRESS = 72;
            public const short KEYDOWN = 73;
        }

        /// <summary>
        /// Field groups of the tray design page, as its boxes send them: 7 tray boxes, 8 to 10 the
        /// side, centre and off-centre downcomer boxes, 93 the project header boxes.
        /// </summary>
        internal static class MC_LOADFLDS
        {
            public const short VAPLOAD = 7;
            public const short DCM_SIDE = 8;
            public const short DCM_CENTER = 9;
            public const short DCM_2NDOFF = 10;
            public const short PROJ_HEADER = 93;
        }
    }

    /// <summary>
    /// The key codes the field handlers act on (Windows key codes).
    /// </summary>
    internal enum KeyValue : short
    {
        BACKSPACE = 8,
        ENTER = 13,
        LEFT = 37,
        UP = 38,
        RIGHT = 39,
        DOWN = 40,
        DELETE = 46,
        F2 = 113,
        F5 = 116
    }
}
