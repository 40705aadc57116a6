/*
 * A static set of GDI+ helpers that change an image's opacity, crop it, join it with a strip of a
 * second image, turn it gray, invert its colours, rotate or flip it and rescale it, and that also
 * serialise images and icons to streams and byte arrays. Each drawing helper makes a fresh bitmap
 * the size of the result and opens a Graphics on it. It draws the source with PixelOffsetMode.Half
 * and sometimes a colour matrix, then disposes the Graphics and returns the bitmap. The source
 * image is left unchanged, and callers own the returned image or stream. The serialising methods
 * pick an installed encoder matching the image's own format, or fall back to BMP.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing;
using System.Windows.Forms;
using System;
using System.Drawing.Imaging;
using System.Linq;
using System.Drawing.Drawing2D;
using CustTypes;
using System.IO;

namespace PublicUntility.Extension
{
    /// <summary>
    /// StandardModule marks the class as a Visual Basic module, so Visual Basic callers that import
    /// the namespace can use its static members without naming the class.
    /// </summary>
    [StandardModule]
    public sealed class ImageExt
    {

    #region Properties

        /// <summary>
        /// Graphics.FromImage cannot open a Graphics on indexed pixel formats, so a source in any
        /// format listed here gets a 32bppArgb target bitmap instead of one in its own format.
        /// </summary>
        private static readonly PixelFormat[] UnconvertiblePixelFormats = new PixelFormat[] {
            PixelFormat.Undefined, // 不能转换的像素格式<br />
            PixelFormat.Undefined, // 未定义
            PixelFormat.Format16bppArgb1555, // 16位图像，5位用于R、G和B，1位用于Alpha
            PixelFormat.Format1bppIndexed, // 1位颜色索引。图像可以包含2种颜色
            PixelFormat.Format4bppIndexed, // 4位颜色索引。图像可以包含16种颜色
            PixelFormat.Format8bppIndexed, // 8 位颜色索引。图像可以包含 256 种颜色
        };

        /// <summary>
        /// 编码器集合
        /// </summary>
        public static Guid[] EncoderGuids
        {
            get
            {
                // Builds the list again from the installed encoders on every read. FormatID is the
                // same GUID that an image's RawFormat.Guid reports, so ToMemoryStream can test
                // membership directly.
                return ImageCodecInfo.GetImageEncoders().Select(info => info.FormatID).ToArray();
            }
        }

    #endregion

    #region Image methods

        /// <summary>
        /// 修改图像透明度
        /// </summary>
        /// <param name="image"></param>
        /// <param name="alpha">透明度，0是全透明，255是不透明</param>
        /// <returns></returns>
        /// <remarks></remarks>
        public static Image AlphaImage(Image image, byte alpha)
        {
            // A null source gives null rather than an exception; all helpers below do the same.
            if (image is null)
                return null;

            var width = image.Width;
            var height = image.Height;
            // The result keeps the source's size and, where Graphics allows it, its pixel format.
            var bitmap = new Bitmap(width, height, UnconvertiblePixelFormats.Contains(image.PixelFormat) ? PixelFormat.Format32bppArgb : image.PixelFormat);
{ var withBlock = Graphics.FromImage(bitmap);
                try
                {
                    withBlock.PixelOffsetMode = PixelOffsetMode.Half;
{ var withBlock1 = new ImageAttributes();
                        try
                        {
                            // GDI+ multiplies each pixel as a row vector [R G B A 1] by this
                            // matrix, so only alpha is scaled. For example, alpha 128 gives a
                            // factor of 128/255, about 0.502, so a fully opaque pixel comes out
                            // roughly half transparent and an already transparent one stays
                            // transparent.
                            withBlock1.SetColorMatrix(new ColorMatrix(new[] {
                            new float[] { 1f, 0f, 0f, 0f, 0f },
                            new float[] { 0f, 1f, 0f, 0f, 0f },
                            new float[] { 0f, 0f, 1f, 0f, 0f },
                            new float[] { 0f, 0f, 0f, ((int)alpha).Clamp(0, 255)/ 255f, 0f },
                            new float[] { 0f, 0f, 0f, 0f, 1f } }), ColorMatrixFlag.Default, ColorAdjustType.Bitmap);
                            // Drawing through the ImageAttributes applies the matrix while copying
                            // the full source rectangle one-to-one onto the new bitmap.
                            withBlock.DrawImage(image, new Rectangle(Point.Empty, bitmap.Size), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, withBlock1);
                        }
                        finally
                        {
                            // The attributes and the Graphics are disposed in finally blocks so
                            // they are released even if drawing throws. The bitmap itself is
                            // returned undisposed.
                            withBlock1?.Dispose();
                        }
                    }
                }
                finally
                {
                    withBlock?.Dispose();
            }}
            return bitmap;
        }

        /// <summary>
        /// 裁剪图像
        /// </summary>
        /// <param name="image"></param>
        /// <param name="rect"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        public static Image ClipImage(Image image, Rectangle rect)
        {
            if (image is null)
                return null;

            // Location.IsEmpty is true only for X and Y both zero. A rectangle covering the whole
            // image therefore returns a plain copy without redrawing.
            if (rect.Location.IsEmpty && rect.Size == image.Size)
            {
                return image.Clone() as Image;
            }
            else
            {
                var width = rect.Width;
                var height = rect.Height;
                // The result takes the rectangle's size; the part of the source under rect is
                // copied 1:1 to the result's top-left corner.
                var bitmap = new Bitmap(width, height, UnconvertiblePixelFormats.Contains(image.PixelFormat) ? PixelFormat.Format32bppArgb : image.PixelFormat);
{ var withBlock = Graphics.FromImage(bitmap);
                    try
                    {
                        withBlock.PixelOffsetMode = PixelOffsetMode.Half;
                        withBlock.DrawImage(image, new Rectangle(Point.Empty, bitmap.Size), rect, GraphicsUnit.Pixel);
                    }
                    finally
                    {
                        withBlock?.Dispose();
                    }}
                return bitmap;
            }
        }

        /// <summary>
        /// 上图和下图上下合并
        /// </summary>
        /// <param name="imageUp">上图对象</param>
        /// <param name="imageDown">下图对象</param>
        /// <param name="heightDown">下图的高度</param>
        /// <returns></returns>
        /// <remarks></remarks>
        public static Image CombineImageUpDown(Image imageUp, Image imageDown, int heightDown)
        {
            // A non-positive heightDown has nothing to append, so null is returned instead of a
            // bitmap.
            if (imageUp is null || imageDown is null || heightDown <= 0)
                return null;

            var width = imageUp.Width;
            // The checked addition throws OverflowException if the two heights overflow int,
            // rather than wrapping to a negative height.
            var height = checked(imageUp.Height + heightDown);
            var bitmap = new Bitmap(width, height, UnconvertiblePixelFormats.Contains(imageUp.PixelFormat) ? PixelFormat.Format32bppArgb : imageUp.PixelFormat);
{ var withBlock = Graphics.FromImage(bitmap);
                try
                {
                    withBlock.PixelOffsetMode = PixelOffsetMode.Half;
                    withBlock.DrawImageUnscaled(imageUp, 0, 0);
                    // Only the leftmost one-pixel column of imageDown, heightDown rows tall, is
                    // read. It is stretched across the full width under imageUp. For example,
                    // imageUp 100x40 with heightDown 10 gives a 100x50 bitmap whose rows 40 to 49
                    // repeat that column's colours horizontally.
                    withBlock.DrawImage(imageDown, new Rectangle(0, imageUp.Height, bitmap.Width, heightDown), new Rectangle(0, 0, 1, heightDown), GraphicsUnit.Pixel);
                }
                finally
                {
                    withBlock?.Dispose();
            }}
            return bitmap;
        }

        /// <summary>
        /// 将指定的图像设置为圆角图像
        /// </summary>
        /// <param name="image">图片</param>
        /// <param name="size">图片输出大小（指定制空值则默认使用原图片大小输出）</param>
        /// <param name="cornerRadius">圆角半径率</param>
        /// <param name="scaleX">X轴方向圆角半径缩放倍率</param>
        /// <param name="scaleY">Y轴方向圆角半径缩放倍率</param>
        /// <returns></returns>
        public static Image CornerRadiusBorderImage(Image image, Size size, ArcRadiusF cornerRadius, float scaleX = 1, float scaleY = 1)
        {
            // Passes Color.Empty as the mask colour to the overload below.
            return CornerRadiusBorderImage(image, size, cornerRadius, Color.Empty, scaleX, scaleY);
        }

        /// <summary>
        /// 将指定的图像设置为圆角图像
        /// </summary>
        /// <param name="image">图片</param>
        /// <param name="size">图片输出大小（指定制空值则默认使用原图片大小输出）</param>
        /// <param name="cornerRadius">圆角半径率</param>
        /// <param name="maskColor">遮罩颜色（颜色透明则不椭配，否则进行透明椭配）</param>
        /// <param name="scaleX">X轴方向圆角半径缩放倍率</param>
        /// <param name="scaleY">Y轴方向圆角半径缩放倍率</param>
        /// <returns></returns>
        public static Image CornerRadiusBorderImage(Image image, Size size, ArcRadiusF cornerRadius, Color maskColor, float scaleX = 1, float scaleY = 1)
        {
            return null;
        }

        /// <summary>
        /// 图像灰度化
        /// </summary>
        /// <param name="image"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        public static Image GrayImage(Image image)
        {
            if (image is null)
                return null;

            var width = image.Width;
            var height = image.Height;
            var bitmap = new Bitmap(width, height, UnconvertiblePixelFormats.Contains(image.PixelFormat) ? PixelFormat.Format32bppArgb : image.PixelFormat);
{ var withBlock = Graphics.FromImage(bitmap);
                try
                {
                    withBlock.PixelOffsetMode = PixelOffsetMode.Half;
{ var withBlock1 = new ImageAttributes();
                        try
                        {
                            // Each output channel becomes 0.3R + 0.59G + 0.11B while alpha is
                            // kept. For example, pure red (1,0,0) becomes a gray of 0.3 in all
                            // three channels, and white stays white because the weights sum to 1.
                            withBlock1.SetColorMatrix(new ColorMatrix(new[] {
                            new[] { 0.3f, 0.3f, 0.3f, 0f, 0f },
                            new float[] { 0.59f, 0.59f, 0.59f, 0f, 0f },
                            new[] { 0.11f, 0.11f, 0.11f, 0f, 0f },
                            new float[] { 0f, 0f, 0f, 1f, 0f },
                            new[] { 0f, 0f, 0f, 0f, 1f } }), ColorMatrixFlag.Default, ColorAdjustType.Bitmap);
                            withBlock.DrawImage(image, new Rectangle(Point.Empty, bitmap.Size), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, withBlock1);
                        }
                        finally
                        {
                            withBlock1?.Dispose();
                        }
                    }
                }
                finally
                {
                    withBlock?.Dispose();
            }}
            return bitmap;
        }

        /// <summary>
        /// 图像反色
        /// </summary>
        /// <param name="image"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        public static Image InverseImage(Image image)
        {
            if (image is null)
                return null;

            var width = image.Width;
            var height = image.Height;
            var bitmap = new Bitmap(width, height, UnconvertiblePixelFormats.Contains(image.PixelFormat) ? PixelFormat.Format32bppArgb : image.PixelFormat);
{ var withBlock = Graphics.FromImage(bitmap);
                try
                {
                    withBlock.PixelOffsetMode = PixelOffsetMode.Half;
{ var withBlock1 = new ImageAttributes();
                        try
                        {
                            // The -1 diagonal negates each colour channel and the last row adds 1,
                            // so each channel c becomes 1 - c. For example, 0.2 becomes 0.8. Alpha
                            // is passed through unchanged.
                            withBlock1.SetColorMatrix(new ColorMatrix(new[] {
                            new float[] { -1f, 0f, 0f, 0f, 0f },
                            new float[] { 0f, -1f, 0f, 0f, 0f },
                            new float[] { 0f, 0f, -1f, 0f, 0f },
                            new float[] { 0f, 0f, 0f, 1f, 0f },
                            new float[] { 1f, 1f, 1f, 0f, 1f } }), ColorMatrixFlag.Default, ColorAdjustType.Bitmap);
                            withBlock.DrawImage(image, new Rectangle(Point.Empty, bitmap.Size), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, withBlock1);
                        }
                        finally
                        {
                            withBlock1?.Dispose();
                        }
                    }
                }
                finally
                {
                    withBlock?.Dispose();
            }}

            return bitmap;
        }
        
        /// <summary>
        /// 图像的翻转和旋转
        /// </summary>
        /// <param name="image"></param>
        /// <param name="rotateFlip"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        public static Image RotateFlipImage(Image image, RotateFlipType rotateFlip)
        {
            if (image is null)
            {
                return null;
            }
            else
            {
                // RotateFlip works in place, so it is applied to a clone to keep the caller's
                // image intact. The identity type skips the call, and a 90 or 270 degree rotation
                // swaps the clone's width and height.
                var clone = image.Clone() as Image;
                if (clone is object && rotateFlip != RotateFlipType.RotateNoneFlipNone)
                {
                    clone.RotateFlip(rotateFlip);
                }
                return clone;
            }
        }
        
        /// <summary>
        /// 图像缩放方法
        /// </summary>
        /// <param name="image"></param>
        /// <param name="size"></param>
        /// <param name="sizeMode"></param>
        /// <param name="interpolationMode"></param>
        /// <returns></returns>
        public static Image ScaleImage(Image image, Size size, ImageLayout sizeMode = ImageLayout.Zoom, InterpolationMode interpolationMode = InterpolationMode.HighQualityBicubic)
        {
            if (image == null)
            {
                return null;
            }

            Size imageSize;
            // When the requested size already equals the image size, a copy is returned whatever
            // sizeMode and interpolationMode say.
            if (size == (imageSize = image.Size))
            {
                return image.Clone() as Image;
            }

            RectangleF rect;
            RectangleF destination;
            switch (sizeMode)
            {
                case ImageLayout.None:
                    {
                        // None copies the top-left overlap of source and target at 1:1, cropping
                        // whatever does not fit and leaving the rest of the target transparent or
                        // empty.
                        rect = new RectangleF(0f, 0f, Math.Min(imageSize.Width, size.Width), Math.Min(imageSize.Height, size.Height));
                        destination = new RectangleF(0f, 0f, Math.Min(imageSize.Width, size.Width), Math.Min(imageSize.Height, size.Height));
                        break;
                    }
                case ImageLayout.Tile:
                    {
                        // Tile has no single source-to-target mapping here, so it is rejected, as
                        // is any value outside the enum below.
                        throw new NotSupportedException("不支持图像布局模式 '" + sizeMode.ToString() + "'");
                    }
                case ImageLayout.Center:
                    {
                        // Center crops evenly from both sides when the image is larger and pads
                        // evenly when it is smaller, per axis. For example, 200x100 into 100x150
                        // reads source (50,0,100,100) and draws it at (0,25,100,100).
                        float x = (imageSize.Width <= size.Width) ? 0f : (imageSize.Width - size.Width) / 2f;
                        float y = (imageSize.Height <= size.Height) ? 0f : (imageSize.Height - size.Height) / 2f;
                        rect = new RectangleF(x, y, Math.Min(imageSize.Width, size.Width), Math.Min(imageSize.Height, size.Height));
                        destination = new RectangleF((imageSize.Width >= size.Width) ? 0f : (size.Width - imageSize.Width) / 2f, (imageSize.Height >= size.Height) ? 0f : (size.Height - imageSize.Height) / 2f, Math.Min(imageSize.Width, size.Width), Math.Min(imageSize.Height, size.Height));
                        break;
                    }
                case ImageLayout.Stretch:
                    {
                        // Stretch maps the whole image onto the whole target, so the aspect ratio
                        // changes when the two sizes differ in shape.
                        rect = new Rectangle(Point.Empty, imageSize);
                        destination = new Rectangle(Point.Empty, size);
                        break;
                    }
                case ImageLayout.Zoom:
                    {
                        rect = new Rectangle(Point.Empty, imageSize);
                        // Zoom keeps aspect ratio by using the smaller of the two scale factors
                        // and centring along the other axis. Example: 400x200 into 100x100 gives
                        // widthRatio 0.25 and heightRatio 0.5. widthRatio is smaller, so the image
                        // is drawn 100x50 at y 25.
                        float widthRatio = (float)size.Width / (float)imageSize.Width;
                        float heightRatio = (float)size.Height / (float)imageSize.Height;
                        // When the two ratios are equal, the else branch is taken. Its offset then
                        // works out to zero and the image fills the target exactly.
                        destination = new RectangleF((widthRatio < heightRatio) ? 0f : ((size.Width - (float)imageSize.Width * heightRatio) / 2f), (widthRatio < heightRatio) ? ((size.Height - (float)imageSize.Height * widthRatio) / 2f) : 0f, (widthRatio < heightRatio) ? size.Width : ((float)imageSize.Width * heightRatio), (widthRatio < heightRatio) ? ((float)imageSize.Height * widthRatio) : size.Height);
                        break;
                    }
                default:
                    {
                        throw new NotSupportedException("不支持图像布局模式 '" + sizeMode.ToString() + "'");
                    }
            }

            Image result;
            Bitmap bitmap;
            {
                // A zero or negative requested width or height makes this Bitmap constructor throw
                // ArgumentException.
                bitmap = new Bitmap(size.Width, size.Height, UnconvertiblePixelFormats.Contains(image.PixelFormat) ? PixelFormat.Format32bppArgb : image.PixelFormat);
                // The using declaration disposes the Graphics when the block ends, before
                // returning, while the bitmap stays alive for the caller.
                using var graphics = Graphics.FromImage(bitmap);
                graphics.InterpolationMode = interpolationMode;
                graphics.PixelOffsetMode = PixelOffsetMode.Half;
                // The RectangleF overload keeps fractional offsets and sizes from Center and Zoom
                // instead of rounding them.
                graphics.DrawImage(image, destination, rect, GraphicsUnit.Pixel);
                result = bitmap;
            }

            return result;
        }

    #endregion

    #region Image to others

        /// <summary>
        /// 将图片对象转换成字节数组
        /// </summary>
        /// <param name="image"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        public static byte[] ToBytes(Image image)
        {
            MemoryStream memoryStream = null;
            // ToArray copies the whole buffer regardless of stream position. The stream can
            // therefore be disposed in finally while the returned array stays valid, and a null
            // image yields null.
            try { memoryStream = ToMemoryStream(image); return memoryStream is null ? null : memoryStream.ToArray(); }
            finally { memoryStream?.Dispose(); }
        }

        /// <summary>
        /// 将图标对象转换成字节数组
        /// </summary>
        /// <param name="icon"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        public static byte[] ToBytes(Icon icon)
        {
            if (icon is null)
                return null;

            using (var memoryStream = new MemoryStream())
            {
                // Icon.Save writes the icon in its own icon format, so no encoder selection is
                // needed.
                icon.Save(memoryStream);
                return memoryStream.ToArray();
            }
        }

        /// <summary>
        /// 将图片对象转换成MemoryStream
        /// </summary>
        /// <param name="image"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        public static MemoryStream ToMemoryStream(Image image)
        {
            if (image is null)
                return null;

            var memoryStream = new MemoryStream();
            // An image whose RawFormat has no installed encoder, such as a bitmap created in
            // memory, is saved as BMP. Otherwise its original format is kept.
            image.Save(memoryStream, EncoderGuids.Contains(image.RawFormat.Guid) ? image.RawFormat : ImageFormat.Bmp);
            // The caller owns the returned stream and must dispose it. Save has just written into
            // it, so it may need rewinding before it is read.
            return memoryStream;
        }

    #endregion

    }
}
