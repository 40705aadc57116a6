namespace CustTypes
{
    /// <summary>
    /// Corner radii of a rounded rectangle in whole pixels.
    /// </summary>
    public struct ArcRadius
    {
        public int LeftTop { get; set; }
        public int RightTop { get; set; }
        public int LeftBottom { get; set; }
        public int RightBottom { get; set; }

        public static explicit operator ArcRadiusF(ArcRadius r)
        {
            return new ArcRadiusF(r.LeftTop, r.RightTop, r.LeftBottom, r.RightBottom);
        }
    }
}
