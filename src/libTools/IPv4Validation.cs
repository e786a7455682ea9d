/*
 * Checks IPv4 subnet masks and subnet membership by working on the raw address bytes.
 * IsValidSubMask builds the nearest valid mask by keeping the leading run of 1 bits and clearing
 * everything after it, then reports whether the input already matched. InSameSubnet ANDs each byte
 * of both addresses with the mask and compares the results.
 */
using System;
using System.Net;
using System.Net.Sockets;

namespace libTools
{
    public class IPv4Validation
    {
        public static bool IsValidSubMask(IPAddress submask, out IPAddress suggestSubMask)
        {
            byte[] submask_bytes = submask.GetAddressBytes();

            for (int nCurByteIndex = 0; nCurByteIndex < submask_bytes.Length; nCurByteIndex++)
            {
                byte shifted = 0x00;
                // Keeps only the unbroken run of 1 bits from the top of this byte, so 0xF4
                // (11110100) becomes 0xF0.
                for (int bitIndex = 7; bitIndex >= 0; bitIndex--)
                {
                    int masked = submask_bytes[nCurByteIndex] >> bitIndex & 0x01;
                    if (masked == 0)
                    {
                        break;
                    }

                    // This sets the same bit as 1 << bitIndex.
                    shifted = (byte)(shifted | (byte)Math.Pow(2, bitIndex));
                }

                if (shifted != submask_bytes[nCurByteIndex])
                {
                    submask_bytes[nCurByteIndex] = shifted;
                }

                if (submask_bytes[nCurByteIndex] < 255)
                {
                    int index = nCurByteIndex + 1;
                    while (index < submask_bytes.Length)
                    {
                        submask_bytes[index++] = 0x00;
                    }
                    break;
                }
            }
            suggestSubMask = new IPAddress(submask_bytes);
            return submask.Equals(suggestSubMask);
        }


        public static bool InSameSubnet(IPAddress ip1, IPAddress ip2, IPAddress submask)
        {
            byte[] ip1_bytes = ip1.GetAddressBytes();
            byte[] ip2_bytes = ip2.GetAddressBytes();
            byte[] submask_bytes = submask.GetAddressBytes();

            // The loop runs over the mask's byte count, so both addresses need at least that many
            // bytes.
            for (int i = 0; i < submask_bytes.Length; i++)
            {
                if ((ip1_bytes[i] & submask_bytes[i]) != (ip2_bytes[i] & submask_bytes[i]))
                {
                    return false;
                }
            }

            return true;
        }

    }
}
