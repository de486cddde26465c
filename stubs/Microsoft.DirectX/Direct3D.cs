// Stand-in for Managed DirectX (Microsoft.DirectX / Microsoft.DirectX.Direct3D), which cannot be
// had. It is a plain software renderer on GDI+: a device keeps a 32-bit back buffer the size of
// its window, sprites draw textures (bitmaps) on it through their 2D transform, tinted by the
// colour given, and Present copies the back buffer to the window, stretched to its client area.
// Textures and the back buffer can be locked as BGRA bytes, as the program does to pick sprites.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Microsoft.DirectX
{
    public struct Vector2
    {
        public float X, Y;
        public Vector2(float x, float y) { X = x; Y = y; }
    }

    public struct Vector3
    {
        public float X, Y, Z;
        public Vector3(float x, float y, float z) { X = x; Y = y; Z = z; }
    }

    /// <summary>A transform of row vectors (v * M); only its 2D part (M11, M12, M21, M22, M41, M42) is used.</summary>
    public struct Matrix
    {
        public float M11, M12, M21, M22, M41, M42;

        public static Matrix Identity { get { return new Matrix { M11 = 1, M22 = 1 }; } }

        public static Matrix Scaling(Vector3 v) { return new Matrix { M11 = v.X, M22 = v.Y }; }

        public static Matrix Translation(float x, float y) { return new Matrix { M11 = 1, M22 = 1, M41 = x, M42 = y }; }

        public static Matrix RotationZ(float angle)
        {
            float c = (float)Math.Cos(angle), s = (float)Math.Sin(angle);
            return new Matrix { M11 = c, M12 = s, M21 = -s, M22 = c };
        }

        public static Matrix operator *(Matrix a, Matrix b)
        {
            return new Matrix
            {
                M11 = a.M11 * b.M11 + a.M12 * b.M21,
                M12 = a.M11 * b.M12 + a.M12 * b.M22,
                M21 = a.M21 * b.M11 + a.M22 * b.M21,
                M22 = a.M21 * b.M12 + a.M22 * b.M22,
                M41 = a.M41 * b.M11 + a.M42 * b.M21 + b.M41,
                M42 = a.M41 * b.M12 + a.M42 * b.M22 + b.M42
            };
        }

        /// <summary>Scaling about scalingCenter (turned by scalingRotation), then rotation about rotationCenter, then translation.</summary>
        public static Matrix Transformation2D(Vector2 scalingCenter, float scalingRotation, Vector2 scaling, Vector2 rotationCenter, float rotation, Vector2 translation)
        {
            Matrix m = Translation(-scalingCenter.X, -scalingCenter.Y) * RotationZ(-scalingRotation)
                * Scaling(new Vector3(scaling.X, scaling.Y, 1)) * RotationZ(scalingRotation) * Translation(scalingCenter.X, scalingCenter.Y)
                * Translation(-rotationCenter.X, -rotationCenter.Y) * RotationZ(rotation) * Translation(rotationCenter.X, rotationCenter.Y)
                * Translation(translation.X, translation.Y);
            return m;
        }

        internal System.Drawing.Drawing2D.Matrix ToGdi() { return new System.Drawing.Drawing2D.Matrix(M11, M12, M21, M22, M41, M42); }
    }

    /// <summary>Bytes of a locked surface; written back on unlock unless the lock was read-only.</summary>
    public class GraphicsStream : MemoryStream
    {
        public GraphicsStream(byte[] data, bool writable) : base(data, writable) { }
    }
}

namespace Microsoft.DirectX.Direct3D
{
    public enum DeviceType { Hardware = 1, Reference = 2, Software = 3 }
    [Flags] public enum CreateFlags { SoftwareVertexProcessing = 0x20, HardwareVertexProcessing = 0x40, MixedVertexProcessing = 0x80 }
    public enum DepthFormat { Unknown = 0, D16 = 80, D24S8 = 75 }
    public enum SwapEffect { Discard = 1, Flip = 2, Copy = 3 }
    public enum MultiSampleType { None = 0 }
    [Flags] public enum PresentFlag { None = 0, LockableBackBuffer = 1 }
    public enum ShadeMode { Flat = 1, Gouraud = 2 }
    public enum Cull { None = 1, Clockwise = 2, CounterClockwise = 3 }
    public enum FillMode { Point = 1, WireFrame = 2, Solid = 3 }
    public enum PatchEdge { Discrete = 0, Continuous = 1 }
    public enum TextureFilter { None = 0, Point = 1, Linear = 2, Anisotropic = 3 }
    public enum Filter { None = 1, Point = 2, Linear = 3 }
    [Flags] public enum ClearFlags { Target = 1, ZBuffer = 2, Stencil = 4 }
    [Flags] public enum SpriteFlags { None = 0, AlphaBlend = 16 }
    public enum SamplerStageStates { MagFilter = 5, MinFilter = 6, MipFilter = 7 }
    public enum BackBufferType { Mono = 0 }
    [Flags] public enum LockFlags { None = 0, ReadOnly = 16 }
    [Flags] public enum Usage { None = 0, RenderTarget = 1, Dynamic = 512 }
    public enum Format { Unknown = 0, A8R8G8B8 = 21 }
    public enum Pool { Default = 0, Managed = 1, SystemMemory = 2 }
    [Flags] public enum DrawTextFormat { None = 0, Center = 1, Left = 0, Right = 2 }

    public class PresentParameters
    {
        public int BackBufferWidth { get; set; }
        public int BackBufferHeight { get; set; }
        public int BackBufferCount { get; set; }
        public DepthFormat AutoDepthStencilFormat { get; set; }
        public bool EnableAutoDepthStencil { get; set; }
        public IntPtr DeviceWindowHandle { get; set; }
        public SwapEffect SwapEffect { get; set; }
        public bool Windowed { get; set; }
        public int MultiSampleQuality { get; set; }
        public MultiSampleType MultiSample { get; set; }
        public PresentFlag PresentFlag { get; set; }
    }

    public class RenderStates
    {
        public bool ZBufferEnable { get; set; }
        public bool Lighting { get; set; }
        public ShadeMode ShadeMode { get; set; }
        public Cull CullMode { get; set; }
        public FillMode FillMode { get; set; }
        public bool AntiAliasedLineEnable { get; set; }
        public bool MultiSampleAntiAlias { get; set; }
        public PatchEdge PatchEdgeStyle { get; set; }
        public bool PointSpriteEnable { get; set; }
        public bool SrgbWriteEnable { get; set; }
    }

    public class Sampler
    {
        public TextureFilter MagFilter { get; set; } = TextureFilter.Linear;
        public TextureFilter MinFilter { get; set; } = TextureFilter.Linear;
        public TextureFilter MipFilter { get; set; } = TextureFilter.None;
        public bool SrgbTexture { get; set; }
    }

    public class SamplerStateManagerCollection
    {
        private readonly Sampler[] _samplers = { new Sampler(), new Sampler(), new Sampler(), new Sampler() };
        public Sampler this[int index] { get { return _samplers[index]; } }
    }

    public class Device : IDisposable
    {
        private readonly IntPtr _window;

        /// <summary>
        /// adapter, deviceType and behaviorFlags are ignored and no Direct3D device is created;
        /// only the window handle and the back-buffer size are used. When either size is not
        /// positive and the handle belongs to a WinForms control, the size comes from the window's
        /// client area.
        /// </summary>
        public Device(int adapter, DeviceType deviceType, IntPtr renderWindowHandle, CreateFlags behaviorFlags, PresentParameters presentationParameters)
        {
            _window = presentationParameters.DeviceWindowHandle != IntPtr.Zero ? presentationParameters.DeviceWindowHandle : renderWindowHandle;
            int w = presentationParameters.BackBufferWidth, h = presentationParameters.BackBufferHeight;
            var control = Control.FromHandle(_window);
            if ((w <= 0 || h <= 0) && control != null) { w = control.ClientSize.Width; h = control.ClientSize.Height; }
            BackBuffer = new Bitmap(Math.Max(1, w), Math.Max(1, h), PixelFormat.Format32bppArgb);
        }

        /// <summary>The image the scene is drawn on.</summary>
        public Bitmap BackBuffer { get; private set; }
        /// <summary>
        /// These render states are only stored and never change drawing here, unlike Direct3D,
        /// where they take effect on the device. Of the sampler states, only stage 0's MagFilter is
        /// read, by Sprite.Draw.
        /// </summary>
        public RenderStates RenderState { get; } = new RenderStates();
        public SamplerStateManagerCollection SamplerState { get; } = new SamplerStateManagerCollection();
        public bool InScene { get; private set; }

        public void SetSamplerState(int stage, SamplerStageStates state, TextureFilter value)
        {
            var s = SamplerState[stage];
            if (state == SamplerStageStates.MagFilter) s.MagFilter = value;
            else if (state == SamplerStageStates.MinFilter) s.MinFilter = value;
            else s.MipFilter = value;
        }

        /// <summary>
        /// BeginScene and EndScene only set InScene. Sprite.Draw does not check it and draws at any
        /// time, whereas Direct3D expects drawing calls to be made inside a scene.
        /// </summary>
        public void BeginScene() { InScene = true; }

        public void EndScene() { InScene = false; }

        /// <summary>
        /// Only the target is cleared. The zdepth and stencil arguments and the ZBuffer and Stencil
        /// flags are ignored, because no depth or stencil buffer exists here.
        /// </summary>
        public void Clear(ClearFlags flags, Color color, float zdepth, int stencil)
        {
            if ((flags & ClearFlags.Target) == 0) return;
            using (var g = Graphics.FromImage(BackBuffer)) g.Clear(color);
        }

        public Surface GetBackBuffer(int swapChain, int backBuffer, BackBufferType type) { return new Surface(BackBuffer); }

        /// <summary>Copies the back buffer to the window, stretched to its client area.</summary>
        public void Present()
        {
            var control = Control.FromHandle(_window);
            if (control == null || control.IsDisposed || !control.IsHandleCreated) return;
            using (var g = control.CreateGraphics())
            {
                g.InterpolationMode = InterpolationMode.Bilinear;
                g.DrawImage(BackBuffer, new Rectangle(Point.Empty, control.ClientSize));
            }
        }

        public void Dispose()
        {
            if (BackBuffer != null) { BackBuffer.Dispose(); BackBuffer = null; }
        }
    }

    public struct SurfaceDescription
    {
        public int Width;
        public int Height;
        public Format Format;
    }

    /// <summary>Pixels of a bitmap as BGRA bytes, copied out on lock and back on unlock.</summary>
    internal static class Pixels
    {
        public static byte[] Read(Bitmap bmp)
        {
            var data = bmp.LockBits(new Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
            try
            {
                var bytes = new byte[bmp.Width * bmp.Height * 4];
                for (int y = 0; y < bmp.Height; y++) Marshal.Copy(data.Scan0 + y * data.Stride, bytes, y * bmp.Width * 4, bmp.Width * 4);
                return bytes;
            }
            finally { bmp.UnlockBits(data); }
        }

        public static void Write(Bitmap bmp, byte[] bytes)
        {
            var data = bmp.LockBits(new Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
            try
            {
                for (int y = 0; y < bmp.Height; y++) Marshal.Copy(bytes, y * bmp.Width * 4, data.Scan0 + y * data.Stride, bmp.Width * 4);
            }
            finally { bmp.UnlockBits(data); }
        }
    }

    public class Surface : IDisposable
    {
        private readonly Bitmap _bitmap;
        private byte[] _locked;
        private bool _readOnly;

        internal Surface(Bitmap bitmap) { _bitmap = bitmap; }

        /// <summary>The whole surface as BGRA bytes, rows of Width * 4 bytes.</summary>
        public Microsoft.DirectX.GraphicsStream LockRectangle(Rectangle rect, LockFlags flags)
        {
            // rect is ignored and the whole surface is copied out, unlike Direct3D, which locks
            // only the given rectangle.
            _locked = Pixels.Read(_bitmap);
            _readOnly = (flags & LockFlags.ReadOnly) != 0;
            return new Microsoft.DirectX.GraphicsStream(_locked, !_readOnly);
        }

        public void UnlockRectangle()
        {
            if (_locked != null && !_readOnly) Pixels.Write(_bitmap, _locked);
            _locked = null;
        }

        public void Dispose() { }
    }

    public class Texture : IDisposable
    {
        private byte[] _locked;

        internal Texture(Bitmap bitmap) { Bitmap = bitmap; }

        public Bitmap Bitmap { get; private set; }

        public static Texture FromBitmap(Device device, Bitmap image, Usage usage, Pool pool)
        {
            var copy = new Bitmap(image.Width, image.Height, PixelFormat.Format32bppArgb);
            using (var g = Graphics.FromImage(copy)) g.DrawImage(image, new Rectangle(0, 0, image.Width, image.Height));
            return new Texture(copy);
        }

        public SurfaceDescription GetLevelDescription(int level)
        {
            return new SurfaceDescription { Width = Bitmap.Width, Height = Bitmap.Height, Format = Format.A8R8G8B8 };
        }

        /// <summary>The pixels as a BGRA byte array; changes to it are kept on UnlockRectangle.</summary>
        public Array LockRectangle(Type typeLock, int level, LockFlags flags, out int pitch, params int[] ranks)
        {
            // typeLock, level, flags and ranks are ignored, so the result is always a flat byte
            // array of the whole bitmap. UnlockRectangle writes it back even after a ReadOnly
            // lock. Direct3D instead shapes the returned array by typeLock and ranks.
            pitch = Bitmap.Width * 4;
            _locked = Pixels.Read(Bitmap);
            return _locked;
        }

        public void UnlockRectangle(int level)
        {
            if (_locked != null) Pixels.Write(Bitmap, _locked);
            _locked = null;
        }

        public void Dispose()
        {
            if (Bitmap != null) { Bitmap.Dispose(); Bitmap = null; }
        }
    }

    public static class TextureLoader
    {
        /// <summary>Loads an image file scaled to width x height (the file's own size when either is 0).</summary>
        public static Texture FromFile(Device device, string srcFile, int width, int height, int mipLevels, Usage usage, Format format, Pool pool, Filter filter, Filter mipFilter, int colorKey)
        {
            // mipLevels, usage, format, pool, mipFilter and colorKey are ignored. Unlike
            // Direct3DX, no pixels are made transparent by colour key, and the texture has a
            // single level.
            using (var img = Image.FromFile(srcFile))
            {
                int w = width > 0 ? width : img.Width, h = height > 0 ? height : img.Height;
                var bmp = new Bitmap(w, h, PixelFormat.Format32bppArgb);
                using (var g = Graphics.FromImage(bmp))
                {
                    g.InterpolationMode = filter == Filter.Linear ? InterpolationMode.HighQualityBilinear : InterpolationMode.NearestNeighbor;
                    g.DrawImage(img, new Rectangle(0, 0, w, h));
                }
                return new Texture(bmp);
            }
        }
    }

    public class Sprite : IDisposable
    {
        private readonly Device _device;
        private Graphics _graphics;

        public Sprite(Device device) { _device = device; }

        public Microsoft.DirectX.Matrix Transform { get; set; } = Microsoft.DirectX.Matrix.Identity;

        public void Begin(SpriteFlags flags)
        {
            _graphics = Graphics.FromImage(_device.BackBuffer);
            _graphics.CompositingMode = (flags & SpriteFlags.AlphaBlend) != 0 ? CompositingMode.SourceOver : CompositingMode.SourceCopy;
        }

        /// <summary>Draws srcRect of the texture with its centre point at position, through Transform, tinted by color.</summary>
        public void Draw(Texture texture, Rectangle srcRect, Microsoft.DirectX.Vector3 center, Microsoft.DirectX.Vector3 position, Color color)
        {
            if (texture == null || texture.Bitmap == null) return;
            bool own = _graphics == null;
            var g = own ? Graphics.FromImage(_device.BackBuffer) : _graphics;
            try
            {
                var filter = _device.SamplerState[0].MagFilter;
                g.InterpolationMode = filter == TextureFilter.Linear ? InterpolationMode.Bilinear : InterpolationMode.NearestNeighbor;
                g.PixelOffsetMode = PixelOffsetMode.Half;
                using (var m = Transform.ToGdi()) g.Transform = m;
                var dest = new RectangleF(position.X - center.X, position.Y - center.Y, srcRect.Width, srcRect.Height);
                using (var attributes = new ImageAttributes())
                {
                    if (color.ToArgb() != Color.White.ToArgb())
                    {
                        var cm = new ColorMatrix
                        {
                            Matrix00 = color.R / 255f, Matrix11 = color.G / 255f, Matrix22 = color.B / 255f, Matrix33 = color.A / 255f
                        };
                        attributes.SetColorMatrix(cm);
                    }
                    attributes.SetWrapMode(WrapMode.Tile);
                    g.DrawImage(texture.Bitmap, new[] { dest.Location, new PointF(dest.Right, dest.Top), new PointF(dest.Left, dest.Bottom) },
                        srcRect, GraphicsUnit.Pixel, attributes);
                }
                g.ResetTransform();
            }
            finally { if (own) g.Dispose(); }
        }

        public void End()
        {
            if (_graphics != null) { _graphics.Dispose(); _graphics = null; }
        }

        public void Dispose() { End(); }
    }

    public class Font : IDisposable
    {
        private readonly System.Drawing.Font _font;

        public Font(Device device, System.Drawing.Font font) { _font = (System.Drawing.Font)font.Clone(); }

        public Rectangle MeasureString(Sprite sprite, string text, DrawTextFormat format, Color color)
        {
            var size = TextRenderer.MeasureText(text ?? "", _font);
            return new Rectangle(0, 0, size.Width, size.Height);
        }

        public int DrawText(Sprite sprite, string text, int x, int y, Color color)
        {
            var size = MeasureString(sprite, text, DrawTextFormat.None, color);
            if (size.Width <= 0 || size.Height <= 0) return 0;
            var bmp = new Bitmap(size.Width, size.Height, PixelFormat.Format32bppArgb);
            using (var g = Graphics.FromImage(bmp))
            using (var brush = new SolidBrush(Color.White))
                g.DrawString(text, _font, brush, 0, 0);
            using (var t = new Texture(bmp))
                sprite.Draw(t, new Rectangle(0, 0, size.Width, size.Height), new Microsoft.DirectX.Vector3(0, 0, 0), new Microsoft.DirectX.Vector3(x, y, 0), color);
            return size.Height;
        }

        public void Dispose() { _font.Dispose(); }
    }
}
