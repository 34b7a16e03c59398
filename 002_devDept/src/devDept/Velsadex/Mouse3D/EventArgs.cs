/*
 * Event data for a 3D mouse device. Button events carry the device and a mask of pressed buttons,
 * and move events carry the device with a translation, a rotation or both. ButtonMask packs four
 * bytes into one 32-bit word, and the two vector types build signed axis values from low and high
 * byte pairs.
 */
using System;

namespace devDept.Velsadex.Mouse3D
{
    public class ButtonEventArgs : EventArgs
    {
        DeviceInfo deviceInfo;
        ButtonMask buttonMask;

        public ButtonEventArgs(DeviceInfo dInfo, ButtonMask buttonMask)
        {
            deviceInfo = dInfo;
            this.buttonMask = buttonMask;
        }

        public ButtonEventArgs() { }

        public ButtonMask ButtonMask
        {
            get { return buttonMask; }
            set { buttonMask = value; }
        }

        public DeviceInfo DeviceInfo
        {
            get { return deviceInfo; }
            set { deviceInfo = value; }
        }
    }

    /// <summary>
    /// Holds the pressed buttons as one 32-bit bit mask.
    /// </summary>
    public class ButtonMask
    {
        [CLSCompliant(false)]
        public uint Pressed { get { return pressed; } }

        uint pressed;

        public ButtonMask(byte b1, byte b2, byte b3, byte b4)
        {
            // b1 fills the lowest byte and b4 the highest; for example b1 = 0x01 and b2 = 0x02
            // with the rest zero gives 0x0201.
            pressed = (uint)(b1 + (b2 << 8) + (b3 << 16) + (b4 << 24));
        }
    }

    public class DeviceInfo
    {
        public DeviceInfo() { }

        string deviceName;

        public string DeviceName
        {
            get { return deviceName; }
            set { deviceName = value; }
        }
        IntPtr deviceHandle;

        public IntPtr DeviceHandle
        {
            get { return deviceHandle; }
            set { deviceHandle = value; }
        }
    }

    public class MoveEventArgs : EventArgs
    {
        DeviceInfo deviceInfo;
        TranslationVector translationVector;
        RotationVector rotationVector;

        public MoveEventArgs(DeviceInfo dInfo, TranslationVector translationVector, RotationVector rotationVector)
        {
            deviceInfo = dInfo;
            this.translationVector = translationVector;
            this.rotationVector = rotationVector;
        }

        /// <summary>
        /// The rotation vector is left null here; the next constructor leaves the translation null
        /// instead, so readers must check which one is set.
        /// </summary>
        public MoveEventArgs(DeviceInfo dInfo, TranslationVector translationVector)
        {
            deviceInfo = dInfo;
            this.translationVector = translationVector;
        }

        public MoveEventArgs(DeviceInfo dInfo, RotationVector rotationVector)
        {
            deviceInfo = dInfo;
            this.rotationVector = rotationVector;
        }

        public MoveEventArgs() { }

        public TranslationVector TranslationVector
        {
            get { return translationVector; }
            set { translationVector = value; }
        }
        public RotationVector RotationVector
        {
            get { return rotationVector; }
            set { rotationVector = value; }
        }
        public DeviceInfo DeviceInfo
        {
            get { return deviceInfo; }
            set { deviceInfo = value; }
        }
    }

    public class RotationVector
    {
        public RotationVector(int x, int y, int z)
        {
            this.x = x;
            this.y = y;
            this.z = z;
        }

        /// <summary>
        /// Each axis is a little-endian 16-bit signed value: the high byte shifted by 8 and cast to
        /// short carries the sign, then the low byte is added as unsigned. For example xl = 0xFF,
        /// xh = 0xFF gives -256 + 255 = -1, and xl = 0x10, xh = 0x01 gives 256 + 16 = 272.
        /// </summary>
        public RotationVector(byte xl, byte xh, byte yl, byte yh, byte zl, byte zh)
        {
            x = xl + (short)(xh << 8);
            y = yl + (short)(yh << 8);
            z = zl + (short)(zh << 8);
        }

        public int X
        {
            get { return x; }
            set { x = value; }
        }

        public int Y
        {
            get { return y; }
            set { y = value; }
        }

        public int Z
        {
            get { return z; }
            set { z = value; }
        }

        int x;
        int y;
        int z;
    }

    public class TranslationVector
    {
        public TranslationVector(int x, int y, int z)
        {
            this.x = x;
            this.y = y;
            this.z = z;
        }

        /// <summary>
        /// Decodes the same byte layout as the RotationVector byte constructor, so each axis ranges
        /// from -32768 to 32767.
        /// </summary>
        public TranslationVector(byte xl, byte xh, byte yl, byte yh, byte zl, byte zh)
        {
            x = xl + (short)(xh << 8);
            y = yl + (short)(yh << 8);
            z = zl + (short)(zh << 8);
        }

        int x;
        int y;
        int z;

        public int X
        {
            get { return x; }
            set { x = value; }
        }
        public int Y
        {
            get { return y; }
            set { y = value; }
        }
        public int Z
        {
            get { return z; }
            set { z = value; }
        }
    }
}
