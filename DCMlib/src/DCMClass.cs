/*
 * Drives a USB module behind an FTDI serial chip through the native D2XX driver ftd2xx.dll. It
 * sends six-byte command frames and reads back short replies that end in an XOR checksum. A caller
 * first gets serial numbers from FindDevices, then opens one module with OpenDevices and passes
 * the returned handle to the command methods, ending with CloseDevice. Each command goes through
 * Write, which flushes stale bytes, sends the frame and waits for a one-byte acknowledgement;
 * commands that return data then call Read. Status comes back in a ref uint Error, and failures
 * are appended to DCM.log only when that file exists.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace DCMlib
{
    /// <summary>
    /// Keeps no per-device state: the caller holds the handle, and each method works only on the
    /// handle it is given. Most public methods share one pattern, up to CIterationJ (16) attempts
    /// of Write, with Read added for commands that return data. Error then holds the status of the
    /// last attempt.
    /// </summary>
    public class DCMClass
    {
        // Opis flag funkcji FT_ListDevices
        // Zliczanie podłączonych modułów
        private const uint FT_LIST_NUMBER_ONLY = 0x80000000;
        // Licznie po numerze indexu
        private const uint FT_LIST_BY_INDEX = 0x40000000;
        // Zliczanie podłączonych modułów na magistrali USB
        private const uint FT_LIST_ALL = 0x20000000;

        // Opis flag funckji FT_SetFlowControl
        // Brak potwierdzeń odbioru danych
        private const UInt16 FT_FLOW_NONE = 0x0000;

        // Opis komunikatów pracy modułów FTDI
        // OK
        private const uint FT_OK = 0;
        // "Przekroczono czas oczekiwania na odbiór danych"
        private const uint FT_READ_TIMEOUT = 19;
        // "Przekroczono czas oczekiwania na transmisję danych"
        private const uint FT_WRITE_TIMEOUT = 20;
        // Błąd autoryzacji
        private const uint FT_AUTHORISATION_ERROR = 21;
        // Błąd sumy kontolnej
        private const uint FT_CHECKSUM_ERROR = 22;

        // Flaga otwarcia modułu po polu Serial Number (Wywołanie funkcji FT_OpenEx)
        private const uint FT_OPEN_BY_SERIAL_NUMBER = 1;

        // Flaga wyczyszczenia bufora Transmit (Wywołanie funkcji FT_Purge)
        private const uint FT_PURGE_TX = 2;

        // Elementy ramki:
        // Element A ramki
        private const byte HeaderA = 0x44;
        // Element B ramki
        private const byte HeaderB = 0x43;

        // Rozkazy:
        // Autoryzacja
        private const byte AuthorisationCommand = 1;
        // Kod autoryzacji
        private const byte AuthorisationKey = 2;
        // Wpisanie danych do cyfrowych linii wyjściowych
        private const byte WriteAllDigitalCommand = 2;
        // Ustawienie linii cyfrowej na "0"
        private const byte ClearDigitalChannelCommand = 3;
        // Ustawienie wszystkich linii cyfrowych na "0"
        private const byte ClearAllDigitalCommand = 4;
        // Ustawienie linii cyfrowej na "1"
        private const byte SetDigitalChannelCommand = 5;
        // Ustawienie wszystkich linii cyfrowych na "1"
        private const byte SetAllDigitalCommand = 6;
        // Odczyt stanu linii cyfrowej
        private const byte ReadDigitalChannelCommand = 7;
        // Odczyt stanu wszystkich linii cyfrowych
        private const byte ReadAllDigitalCommand = 8;
        // Odczyt stanu licznika
        private const byte ReadCounterCommand = 9;
        // Reset licznika
        private const byte ResetCounterCommand = 10;
        // Ustawienie czasu przerwania okresu drgań styków
        private const byte SetCounterDebounceTimeCommand = 11;
        // Ustawienie maksymalnej wartości licznika
        private const byte SetCounterMaxCommand = 12;
        // Odczyt maksymalnej wartości licznika
        private const byte ReadCounterMaxCommand = 25;
        // Ustawienie minimalnej wartości licznika
        private const byte SetCounterMinCommand = 13;
        // Odczyt minimalnej wartośći licznika
        private const byte ReadCounterMinCommand = 26;
        // Rotacja w lewo
        private const byte CCWRotationCommand = 14;
        // Rotacja w prawo
        private const byte CWRotationCommand = 15;
        // Odczyt wejść analogowych
        private const byte ReadAnalogChannelCommand = 16;
        // Odczyt wszystkich wejść analogowych
        private const byte ReadAllAnalogCommand = 17;
        // Ustawienie wyjścia analogowego 1
        private const byte OutputAnalogChannel1Command = 18;
        // Ustawienie wyjścia analogowego 2
        private const byte OutputAnalogChannel2Command = 24;
        // Ustawienie wszystkich wyjść analogowych
        private const byte OutputAllAnalogCommand = 19;
        // Wyzerowanie wyjścia analogowego
        private const byte ClearAnalogChannelCommand = 20;
        // Ustawienie wszystkich wyjść na wartości maksymalne
        private const byte SetAllAnalogCommand = 21;
        // Wyzerowanie wszystkich wyjść analogowych
        private const byte ClearAllAnalogCommand = 22;
        // Maksymalizacja wyjścia analogowego
        private const byte SetAnalogChannelCommand = 23;
        // Odczyt wersji Firmware
        private const byte ReadVersionFirmwareCommand = 27;
        // Zapis cyfrowych linii wyjściowych
        private const byte WriteAllRelaysCommand = 28;
        // Ustawienie linii cyfrowej na "0"
        private const byte ClearRelayCommand = 29;
        // Ustawienie linii cyfrowej na "1"
        private const byte SetRelayCommand = 30;


        // Stałe konfiguracyjne pod Moduł FT232RL
        // Ustawienie czasu oczekiwania na odbiór danych [ms]
        private const uint CReadTimeout = 50;
        // Ustawienie czasu oczekiwania na wysłanie danych [ms]
        private const uint CWriteTimeout = 16;
        // Prędkość transmisji danych asynchronicznej
        private const uint CBaudRate = 9600;
        // Wartośc do uzyskania prędkości 9600 [s] (Podstawa == 3000000)
        private const ushort CDivisor = 3;
        // Word Length
        private const byte CWordLength = 8;
        // Stop Bits
        private const byte CStopBits = 0;
        // Parity
        private const byte CParity = 0;
        // Rozmiar pakietu danych odczytanych z modułu
        private const byte CByteNumber = 6;
        // Limit czasu oczekiwania na ack wysyłania wiadomości [s]
        private const uint CDeadmanTimeout = 2;
        // Ustawienie czasu oczekiwania na rozpoczęcie transmisji
        private const byte CLatencyTimer = 16;
        // Ilość prób wykonania rozkazu
        private const byte CIterationJ = 16;
        // Ilość prób odczytu i zapisu (0+1)
        private const byte CIterationI = 2;
        // Wersja biblioteki
        private const double CVersion = 1.1;

        // --- Funkcje sterownika FTDI obsługujące portB transmisji szeregowej ---
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_OpenEx(void* pSerialNumber,
                                                    uint Flags,
                                                    ref uint FTHandle);
        /// <summary>
        /// Every D2XX entry point returns a status in which 0 is FT_OK. Handles are declared here
        /// as 32-bit uint, while the public methods carry them as int and cast them back for each
        /// call.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_Close(uint FTHandle);
        /// <summary>
        /// This overload is used with FT_LIST_NUMBER_ONLY: the first pointer receives the count of
        /// attached FTDI devices, and Arg is passed as null.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_ListDevices(void* pNumDevices,
                                                         void* Arg,
                                                         uint Flags);
        /// <summary>
        /// Second overload of the same native entry point. With FT_LIST_BY_INDEX the first argument
        /// is the device index passed by value, and with FT_OPEN_BY_SERIAL_NUMBER the buffer
        /// receives that device's serial number as a null-terminated string.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_ListDevices(uint IndexDevice,
                                                         void* pSerialNumber,
                                                         uint Flags);

        /// <summary>
        /// Buffer must stay pinned during the call, so callers wrap it in fixed. BytesWritten
        /// reports how many bytes the driver accepted, which can be fewer than requested when the
        /// write timeout expires.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_Write(uint FTHandle,
                                                   void* Buffer,
                                                   uint BytesToWrite,
                                                   ref uint BytesWritten);
        /// <summary>
        /// Can return FT_OK after the read timeout expires with fewer bytes than requested. Every
        /// caller therefore compares BytesReturned with the requested count instead of trusting the
        /// status alone.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern unsafe uint FT_Read(uint FTHandle,
                                                  void* Buffer,
                                                  uint BytesToRead,
                                                  ref uint BytesReturned);

        /// <summary>
        /// Timeouts are in milliseconds. ConnectionSettings sets 50 for reads and 16 for writes,
        /// and these values bound each single FT_Read or FT_Write attempt in this class.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetTimeouts(uint FTHandle,
                                                  uint ReadTimeout,
                                                  uint WriteTimeout);
        /// <summary>
        /// Sets the baud rate as a raw divisor rather than as a baud value. ConnectionSettings
        /// passes CDivisor.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetDivisor(uint FTHandle,
                                                 ushort Divisor);

        /// <summary>
        /// Takes the driver's codes for word length, stop bits and parity. ConnectionSettings
        /// passes CWordLength, CStopBits and CParity.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetDataCharacteristics(uint FTHandle,
                                                             byte WordLength,
                                                             byte StopBits,
                                                             byte Parity);
        /// <summary>
        /// ConnectionSettings selects FT_FLOW_NONE here, so the module is never paused by handshake
        /// lines.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetFlowControl(uint FTHandle,
                                                     ushort FlowControl,
                                                     byte Xon,
                                                     byte Xoff);
        /// <summary>
        /// Mask selects which driver buffer to discard. ClearQueue passes only FT_PURGE_TX and
        /// empties the receive side by reading it instead.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_Purge(uint FTHandle,
                                            uint Mask);
        /// <summary>
        /// Reports the byte counts waiting in the receive and transmit queues, plus an event
        /// bitmask. ClearQueue uses only the two counts.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_GetStatus(uint FTHandle,
                                                ref uint AmountInRxQueue,
                                                ref uint AmountInTxQueue,
                                                ref uint EventStatus);

        /// <summary>
        /// Takes USB transfer request sizes in bytes. ConnectionSettings sets 64 for IN and passes
        /// 0 for OUT.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetUSBParameters(uint FTHandle,
                                                       uint InTransferSize,
                                                       uint OutTransferSize);

        /// <summary>
        /// ConnectionSettings calls this first on a fresh handle, before any parameter is set.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_ResetDevice(uint FTHandle);

        /// <summary>
        /// Each character comes with an enable flag. ConnectionSettings passes all zeros, so
        /// neither an event character nor an error character is enabled.
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetChars(uint ftHandle,
                                               byte uEventCh,
                                               byte uEventChEn,
                                               byte uErrorCh,
                                               byte uErrorChEn);
        /// <summary>
        /// The latency timer is in milliseconds: how long the chip holds a partly filled receive
        /// packet before sending it to the host. ConnectionSettings sets CLatencyTimer (16).
        /// </summary>
        [DllImport("ftd2xx.dll")]
        private static extern uint FT_SetLatencyTimer(uint ftHandle,
                                                      byte Timer);

        // --- Procedury biblioteki ---
        // Poprawna inicjacja modułu
        private uint ConnectionSettings(int FTHandle)
        {
            // Applies the serial setup in a fixed order: reset, USB sizes, latency, divisor,
            // framing, timeouts, flow control, then special characters. Each step runs only if
            // every earlier step returned FT_OK. The result is therefore FT_OK, or the code of the
            // first step that failed, with all later settings left unapplied. FindDevices and
            // OpenDevices call it right after FT_OpenEx succeeds.
            uint Error;

            Error = FT_ResetDevice((uint)FTHandle);
            if (Error == FT_OK)
            {
                // Sets a 64-byte IN transfer size, which is enough for the short replies this
                // protocol uses (at most 5 bytes in Read).
                Error = FT_SetUSBParameters((uint)FTHandle, 64, 0);

                if (Error == FT_OK)
                {
                    Error = FT_SetLatencyTimer((uint)FTHandle, CLatencyTimer);

                    if (Error == FT_OK)
                    {
                        Error = FT_SetDivisor((uint)FTHandle, CDivisor);

                        if (Error == FT_OK)
                        {
                            Error = FT_SetDataCharacteristics((uint)FTHandle,
                                                               CWordLength,
                                                               CStopBits,
                                                               CParity);
                            if (Error == FT_OK)
                            {
                                // With a 50 ms read timeout, one unanswered command costs about 2
                                // × 50 ms waiting for the acknowledgement in Write. All 16
                                // attempts of a public method then cost roughly 1.6 s before it
                                // gives up.
                                Error = FT_SetTimeouts((uint)FTHandle, CReadTimeout, CWriteTimeout);

                                if (Error == FT_OK)
                                {
                                    Error = FT_SetFlowControl((uint)FTHandle,
                                                              FT_FLOW_NONE,
                                                              0x01,
                                                              0x02);

                                    if (Error == FT_OK)
                                    {
                                        // This is the last step of the chain. Its status becomes
                                        // the return value when all earlier steps succeeded.
                                        Error = FT_SetChars((uint)FTHandle, 0, 0, 0, 0);
                                    }
                                }
                            }
                        }
                    }
                }
            }

            return Error;
        }

        // Czyszczenie bufora
        private unsafe uint ClearQueue(uint FTHandle)
        {
            // Drains leftovers before a new frame goes out, so that a late reply from an earlier
            // exchange is not taken as the answer to the next command. Returns the FT_GetStatus
            // status, or the last FT_Read status when bytes were waiting. The FT_Purge status is
            // not kept, and Write does not check the returned value.
            uint Error;
            uint Rx = 0, Tx = 0, Event = 0;

            Error = FT_GetStatus(FTHandle, ref Rx, ref Tx, ref Event);

            if (Rx != 0)
            {
                uint Temp = 0;
                // The buffer is sized to exactly the Rx count just reported: 3 waiting bytes give
                // a 3-byte buffer. Bytes that arrive after FT_GetStatus stay queued.
                byte[] Buf = new byte[Rx];
                fixed (byte* FTBuffer = Buf)
                {
                    int i = CIterationI;
                    // Próba [+1] odczytu
                    do
                    {
                        // A second read runs only when the first returned FT_OK with fewer than Rx
                        // bytes. The bytes read are discarded.
                        Error = FT_Read(FTHandle, FTBuffer, Rx, ref Temp);
                        --i;
                    } while ((Error == FT_OK) && (Rx != Temp) && (i > 0));
                }
            }

            // Only the transmit queue is purged through the driver. The receive side was emptied
            // by the reads above.
            if (Tx != 0)
                FT_Purge(FTHandle, FT_PURGE_TX);

            return Error;
        }

        // Liczenie sumy kontrolnej danych w przesyłanej tablicy bajtów
        private byte Checksum(byte[] cbuf)
        {
            // XORs every byte except the last, which is where the checksum sits in both outgoing
            // frames and replies. Example: a reply {0x12, 0x34, c} gives 0x12 ^ 0x34 = 0x26, so c
            // must be 0x26. The two-byte case returns cbuf[0], the same value the loop would leave
            // after running zero times. An empty array would throw at cbuf[0], but every caller
            // passes at least two bytes.
            byte x = cbuf[0];

            if (cbuf.Length == 2)
                return cbuf[0];

            for (int i = 1; i < cbuf.Length - 1; i++)
                x ^= cbuf[i];

            return x;
        }

        // Podstawowa funkcja zapisu
        unsafe private uint Write(uint FTHandle,
                                  byte Command,
                                  byte Buff1,
                                  byte Buff2)
        {
            // Sends one command frame and waits for a one-byte acknowledgement. A zero
            // acknowledgement means success, and any data reply follows it for Read to collect. A
            // short write gives FT_WRITE_TIMEOUT, a missing acknowledgement gives FT_READ_TIMEOUT,
            // and a driver failure gives the driver's code. A nonzero acknowledgement n becomes n
            // + 30 (0x1E): 1 gives 31, above the library's own codes 19–22.
            uint Error = 0;
            uint BytesToWrite = CByteNumber;
            uint BytesWritten = 0;

            // Formatowanie ramki
            BytesWritten = 0;
            // Frame layout: two fixed header bytes, the command, two payload bytes, then the
            // checksum. The checksum is computed while cbuf[5] is still 0, so it covers bytes 0–4
            // only.
            byte[] cbuf = new byte[BytesToWrite];
            cbuf[0] = HeaderA;
            cbuf[1] = HeaderB;
            cbuf[2] = Command;
            cbuf[3] = Buff1;
            cbuf[4] = Buff2;
            cbuf[5] = Checksum(cbuf);

            // The frame stays pinned for all driver calls below. The queue is cleared first so
            // that the acknowledgement read later belongs to this frame.
            fixed (byte* FTBuffer = cbuf)
            {
                ClearQueue(FTHandle);

                // Allows up to CIterationI (2) write attempts. A second attempt resends the whole
                // frame from its start, and runs only when the first returned FT_OK with a short
                // count.
                int i = CIterationI;
                // Próba [+1] transmisji
                do
                {
                    Error = FT_Write(FTHandle, FTBuffer, BytesToWrite, ref BytesWritten);
                    --i;
                } while ((Error == FT_OK) && (BytesToWrite != BytesWritten) && (i > 0));

                // FT_OK together with a short count here means the attempts ran out before the
                // full frame was accepted.
                if ((Error == FT_OK) && (BytesToWrite != BytesWritten))
                    Error = FT_WRITE_TIMEOUT;
                else if (Error == FT_OK)
                {
                    // Odebranie wiadomości zwrotnej
                    BytesToWrite = 1;
                    // The acknowledgement is a single byte. BytesToWrite and BytesWritten are
                    // reused as the requested and received counts for this read.
                    BytesWritten = 0;
                    byte[] cbuf2 = new byte[BytesToWrite];

                    fixed (byte* FTBuffer2 = cbuf2)
                    {
                        // Another CIterationI (2) read attempts, each bounded by the 50 ms read
                        // timeout.
                        i = CIterationI;

                        do
                        {
                            BytesWritten = 0;
                            Error = FT_Read(FTHandle, FTBuffer2, BytesToWrite, ref BytesWritten);
                            --i;
                        } while ((Error == FT_OK) && (BytesToWrite != BytesWritten) && (i > 0));
                    }

                    // A zero acknowledgement leaves Error as it is. A nonzero one replaces it with
                    // the device code shifted by 30.
                    if ((Error == FT_OK) && (BytesToWrite != BytesWritten))
                        Error = FT_READ_TIMEOUT;
                    else if (cbuf2[0] != 0)
                        Error = (uint)(cbuf2[0] + 0x1E);
                }
            }

            return Error;
        }

        // Podstawowa funkcja odczytu
        unsafe private uint Read(uint FTHandle,
                                 ref byte[] cbuf)
        {
            // Reads a reply whose length the caller sets through the array size: payload bytes
            // followed by one checksum byte, such as 3 bytes for a 16-bit value. Data lands in the
            // caller's array in place. It does not clear the queue, so it must follow a Write that
            // was acknowledged, because it takes whatever bytes arrive next.
            uint Error = 0;
            uint BytesToRead = (uint)cbuf.Length;
            uint BytesReturned = 0;

            // Odczyt danych (Przyjęcie wiadomości zwrotnej)
            int i = CIterationI;

            fixed (byte* FTBuffer = cbuf)
            {
                do
                {
                    BytesReturned = 0;
                    Error = FT_Read(FTHandle, FTBuffer, BytesToRead, ref BytesReturned);
                    --i;
                } while ((Error == FT_OK) && (BytesToRead != BytesReturned) && (i > 0));
            }

            // When fewer bytes than the array length arrived after CIterationI (2) attempts, the
            // result is FT_READ_TIMEOUT and the checksum is not checked.
            if ((Error == FT_OK) && (BytesToRead != BytesReturned))
                Error = FT_READ_TIMEOUT;
            else if (Error == FT_OK)
            {
                // Weryfikacja sumy kontrolnej
                if (cbuf[cbuf.Length - 1] != Checksum(cbuf))
                    Error = FT_CHECKSUM_ERROR;
            }

            return Error;
        }

        // Funkcja autoryzacji pracy modułów
        private uint Authorisation(uint FTHandle)
        {
            // Sends AuthorisationCommand with a zero payload, then reads a two-byte reply (key and
            // checksum). The module is accepted only if the first byte equals AuthorisationKey
            // (2). Up to CIterationJ (16) rounds run; any failure, including a wrong key, starts a
            // new round. FindDevices uses this to select matching modules among all FTDI devices,
            // and ConnectionTest uses it to probe an open handle.
            uint Error;
            byte[] cbuf = new byte[2];
            int j = CIterationJ;

            // Próba [+1] autoryzacji
            do
            {
                Error = Write(FTHandle, AuthorisationCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read(FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        // A reply that passed its checksum but carries another key counts as
                        // FT_AUTHORISATION_ERROR, so the loop tries again.
                        if (cbuf[0] == AuthorisationKey)
                            Error = FT_OK;
                        else
                            Error = FT_AUTHORISATION_ERROR;
                    }
                }
                --j;
            } while ((Error != FT_OK) && (j > 0));

            return Error;
        }

        // --- Funkcje dostępne użytkownikowi ---
        // 1. Wyszukanie podłączonych modułów typu "DIGI-023 - CP-CPU-S"
        public unsafe int FindDevices(ref byte[][] TDevices, ref uint Error)
        {
            // Returns how many modules passed authorisation. TDevices receives their 64-byte
            // serial-number buffers, null-terminated as the driver wrote them and ready for
            // OpenDevices. Every device that opens is closed again before the next index. TDevices
            // is replaced only when the driver reports at least one FTDI device; otherwise 0 is
            // returned and TDevices is left as passed in.
            Stack<byte[]> TDev = new Stack<byte[]>();
            uint Numbers = 0;
            // The count is written through this pointer to the local Numbers.
            void* FTNumbers = &Numbers;

            // 1.1 Szukanie wszystkich modułów FTDI.
            Error = FT_ListDevices(FTNumbers, null, FT_LIST_NUMBER_ONLY);
            if (Error == FT_OK)
            {
                if (Numbers != 0)
                {
                    for (uint i = 0; i < Numbers; ++i)
                    {
                        // 1.2 Pobranie numeru seryjnego danego modułu o indeksie i (i - jest zawsze liczbą dodatnią).
                        byte[] cbuf = new byte[64];
                        // A new 64-byte buffer is made for each index because the array itself is
                        // pushed into the result. Reusing one buffer would make every entry hold
                        // the last serial number read.
                        fixed (byte* FTBuffer2 = cbuf)
                        {
                            // The flag sum is 1 + 0x40000000 = 0x40000001, which asks for the
                            // serial number of device i. The same bytes then go straight to
                            // FT_OpenEx.
                            Error = FT_ListDevices(i, FTBuffer2, (FT_OPEN_BY_SERIAL_NUMBER) + (FT_LIST_BY_INDEX));
                            if (Error == FT_OK)
                            {
                                // 1.3 Próba otwarcia znalezionego modułu.
                                uint FTHandle = 0;
                                Error = FT_OpenEx(FTBuffer2, FT_OPEN_BY_SERIAL_NUMBER, ref FTHandle);
                                if (Error == FT_OK)
                                {
                                    // 1.4 Przeprowadzenie inicjalizacji parametrów pracy modułu
                                    Error = ConnectionSettings((int)FTHandle);
                                    if (Error == FT_OK)
                                    {
                                        // 1.5 Autoryzacja pracy modułu
                                        Error = Authorisation(FTHandle);
                                        // Only modules that configure and authorise are kept.
                                        // Error is overwritten for each index, so after the loop
                                        // it reflects the last device tried, and a non-OK value is
                                        // logged even when modules were found.
                                        if (Error == FT_OK)
                                        {
                                            // 1.6 Zapisanie numeru seryjnego znalezionego modułu
                                            TDev.Push(cbuf);
                                        }
                                    }
                                    // 1.7 Zamknięcie uchwytu do modułu
                                    FT_Close(FTHandle);
                                }
                                else
                                    continue;
                            }
                            else
                                continue;
                        }
                    }

                    // Popping the stack reverses discovery order. With modules found at indices 0
                    // and 2, TDevices[0] holds the serial number from index 2 and TDevices[1] the
                    // one from index 0.
                    Numbers = (uint)TDev.Count;
                    TDevices = new byte[Numbers][];

                    for (int i = 0; i < (int)Numbers; i++)
                        TDevices[i] = TDev.Pop();
                }
            }

            if (Error != FT_OK)
                WriteToLog("FindDevices: Wystąpił błąd numer: " + Error);

            return (int)Numbers;
        }

        // 2. Test podłączonego modułu
        public bool ConnectionTest(int FTHandle, ref uint Error)
        {
            // 2.1 Autoryzacja pracy modułu
            Error = Authorisation((uint)FTHandle);

            // Returns true only when authorisation succeeded within its 16 rounds. The handle must
            // already be open and configured through OpenDevices.
            if (Error == FT_OK)
                return true;
            else
            {
                WriteToLog("ConnectionTest: Wystąpił błąd numer: " + Error);
                return false;
            }
        }

        // 3. Otworzenie modułu FTDI (funkcja zwraca Handle modułu, a w referencji Błędy)
        public unsafe int OpenDevices(ref byte[] sSerialNumber,
                                      ref uint Error)
        {
            // sSerialNumber must hold a null-terminated serial number such as those FindDevices
            // returns, because FT_OpenEx reads it as a C string from the pinned array. A
            // successfully opened handle is returned even when ConnectionSettings then fails, so
            // callers must check Error as well as the -1 return.
            uint FTHandle = 0;

            // 3.1 Otwarcie modułu przy użyciu Serial Number
            fixed (byte* FTSerialNumber = sSerialNumber)
            {
                Error = FT_OpenEx(FTSerialNumber, FT_OPEN_BY_SERIAL_NUMBER, ref FTHandle);
            }

            if (Error == FT_OK)
            {
                // 3.2 Przeprowadzenie inicjalizacji parametrów pracy modułu
                Error = ConnectionSettings((int)FTHandle);

                // The uint handle is cast to int here, and each command method casts it back to
                // uint.
                return (int)FTHandle;
            }
            else
            {
                WriteToLog("OpenDevices: Wystąpił błąd numer: " + Error);
                // -1 marks a failed open; there is no handle to pass to CloseDevice.
                return -1;
            }
        }

        // 4. Zamknięcie modułu FTDI
        public void CloseDevice(int FTHandle,
                                 ref uint Error)
        {
            // Releases a handle from OpenDevices. Error receives the FT_Close status.
            Error = FT_Close((uint)FTHandle);

            if (Error != FT_OK)
                WriteToLog("CloseDevice: Wystąpił błąd numer: " + Error);
        }

        // 5. Wpisanie danych liczbowych do portu cyfrowego
        public void WriteAllDigital(int FTHandle,
                                     byte Data,
                                     ref uint Error)
        {
            // Data goes out as the first payload byte, with the second byte 0. The whole Write
            // sequence (clear queue, send, acknowledgement) repeats up to CIterationJ (16) times
            // until it returns FT_OK.
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, WriteAllDigitalCommand, Data, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("WriteAllDigital: Wystąpił błąd numer: " + Error);
        }

        // 6. Wpisanie danych liczbowych do portu cyfrowego
        public void WriteAllRelays(int FTHandle,
                                    byte Data,
                                    ref uint Error)
        {
            // Follows the same pattern as WriteAllDigital but uses WriteAllRelaysCommand, with
            // Data as the first payload byte.
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, WriteAllRelaysCommand, Data, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("WriteAllRelays: Wystąpił błąd numer: " + Error);
        }

        // 7. Ustawienie jednego z bitów portu cyfrowego na wartość "0"
        public void ClearDigitalChannel(int FTHandle,
                                         byte Channel,
                                         ref uint Error)
        {
            // Callers number channels from 1, while the frame carries them from 0: channel 1 is
            // sent as 0 and channel 8 as 7. Byte arithmetic wraps, so channel 0 would be sent as
            // 255.
            Channel--;
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ClearDigitalChannelCommand, Channel, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("ClearDigitalChannel: Wystąpił błąd numer: " + Error);
        }

        // 8. Ustawienie jednego z bitów portu cyfrowego na wartość "0"
        public void ClearRelay(int FTHandle,
                                byte Channel,
                                ref uint Error)
        {
            // Applies the same 1-based to 0-based shift as ClearDigitalChannel before sending
            // ClearRelayCommand.
            Channel--;
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ClearRelayCommand, Channel, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("ClearRelay: Wystąpił błąd numer: " + Error);
        }

        // 9. Ustawienie wszystkich bitów portu cyfrowego na wartość "0"
        public void ClearAllDigital(int FTHandle,
                                     ref uint Error)
        {
            // Takes no payload; both data bytes are sent as 0.
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ClearAllDigitalCommand, 0, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("ClearAllDigital: Wystąpił błąd numer: " + Error);
        }

        // 10. Ustawienie jednego z bitów portu cyfrowego na wartość "1"
        public void SetDigitalChannel(int FTHandle,
                                       byte Channel,
                                       ref uint Error)
        {
            // Applies the same 1-based to 0-based channel shift as ClearDigitalChannel.
            Channel--;
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, SetDigitalChannelCommand, Channel, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("SetDigitalChannel: Wystąpił błąd numer: " + Error);
        }

        // 11. Ustawienie jednego z bitów portu cyfrowego na wartość "1"
        public void SetRelay(int FTHandle,
                              byte Channel,
                              ref uint Error)
        {
            // Applies the same 1-based to 0-based channel shift as ClearDigitalChannel before
            // sending SetRelayCommand.
            Channel--;
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, SetRelayCommand, Channel, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("SetRelay: Wystąpił błąd numer: " + Error);
        }

        // 12. Ustawienie wszystkich bitów portu cyfrowego na wartość "1"
        public void SetAllDigital(int FTHandle,
                                   ref uint Error)
        {
            // Takes no payload; both data bytes are sent as 0.
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, SetAllDigitalCommand, 0, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("SetAllDigital: Wystąpił błąd numer: " + Error);
        }

        // 13. Odczyt stanu jednego z bitów portu cyfrowego (funkcja zwraca wartość "false" dla bitu "0", "true" dla "1")
        public bool ReadDigitalChannel(int FTHandle,
                                        byte Channel,
                                        ref uint Error)
        {
            // Returns false both for a bit read as 0 and after all 16 attempts fail, so callers
            // must check Error to tell the two apart. The reply is two bytes: the state and its
            // checksum. A nonzero state ends the loop with FT_OK, and the method returns true.
            Channel--;
            byte[] cbuf = new byte[2];
            int i = CIterationJ;

            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ReadDigitalChannelCommand, Channel, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        // Returns from inside the loop with Error at FT_OK, so nothing is logged.
                        if (cbuf[0] == 0)
                            return false;
                    }
                }
                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("ReadDigitalChannel: Wystąpił błąd numer: " + Error);

            return Error == FT_OK;
        }

        // 14. Odczyt stanu wszystkich bitów portu cyfrowego
        public uint ReadAllDigital(int FTHandle,
                                    ref uint Error)
        {
            // The reply carries four data bytes, least significant first, plus the checksum.
            // Example: {0x01, 0x02, 0x03, 0x04, c} gives 0x04030201. When all attempts fail, 0 is
            // returned, which matches all lines low unless Error is checked.
            uint Data = 0;
            byte[] cbuf = new byte[5];
            int i = CIterationJ;

            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ReadAllDigitalCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        // cbuf[3] is cast to uint before shifting, so 0xFF << 24 stays unsigned.
                        // The smaller shifts fit in a positive int before their cast.
                        Data = (uint)cbuf[3] << 24;
                        Data += (uint)(cbuf[2] << 16);
                        Data += (uint)(cbuf[1] << 8);
                        Data += cbuf[0];
                    }
                }
                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("ReadAllDigital: Wystąpił błąd numer: " + Error);

            return Data;
        }

        // 15. Odczyt pomiaru na pojedynczym wejściu analogowym (Channel 1 - 2)
        public short ReadAnalogChannel(int FTHandle,
                                        byte Channel,
                                        ref uint Error)
        {
            // Channel is sent unchanged, without the 1-based shift the digital methods apply. The
            // reply is low byte, high byte, checksum, joined into a signed value: {0x10, 0xFF}
            // gives (short)0xFF00 = -256, plus 16 = -240. Returns 0 when all attempts fail.
            byte[] cbuf = new byte[3];
            short Data = 0;
            int i = CIterationJ;

            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ReadAnalogChannelCommand, Channel, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        Data = (short)(cbuf[1] << 8);
                        Data += cbuf[0];
                    }
                }
                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("ReadCounter: Wystąpił błąd numer: " + Error);

            return Data;
        }

        // 16. Odczyt pomiarów wejść analogowych (Data1 - 1, Data2 - 2)
        public void ReadAllAnalog(int FTHandle,
                                   ref short Data1,
                                   ref short Data2,
                                   ref uint Error)
        {
            // One five-byte reply carries both channels: bytes 0–1 hold channel 1 low and high,
            // bytes 2–3 hold channel 2, then comes the checksum. Data1 and Data2 are written only
            // from a reply that passed its checksum, so on failure they keep the values the caller
            // passed in.
            byte[] cbuf = new byte[5];
            int i = CIterationJ;

            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ReadAllAnalogCommand, 0, 0);

                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        Data1 = (short)(cbuf[1] << 8);
                        Data1 += cbuf[0];
                        Data2 = (short)(cbuf[3] << 8);
                        Data2 += cbuf[2];
                    }
                }
                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("ReadAllAnalog: Wystąpił błąd numer: " + Error);
        }

        // 17. Ustawienie wyjścia analogowego 1 lub 2
        public void OutputAnalogChannel(int FTHandle,
                                         byte Channel,
                                         Int16 Data,
                                         ref uint Error)
        {
            // Data is split low byte first: 1000 (0x03E8) goes out as 0xE8, 0x03, and -1 as 0xFF,
            // 0xFF. Channels 1 and 2 use different commands. For any other Channel no frame is
            // sent, and Error stays as the caller passed it.
            int i = CIterationJ;
            byte Buff1 = (byte)Data;
            byte Buff2 = (byte)(Data >> 8);
            // Próba [+1] wykonania rozkazu
            do
            {
                if (Channel == 1)
                    Error = Write((uint)FTHandle, OutputAnalogChannel1Command, Buff1, Buff2);
                if (Channel == 2)
                    Error = Write((uint)FTHandle, OutputAnalogChannel2Command, Buff1, Buff2);

                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("OutputAnalogChannel: Wystąpił błąd numer: " + Error);
        }

        // 18. Ustawienie obu wyjść analogowych (Data1 - 1, Data2 - 2)
        public void OutputAllAnalog(int FTHandle,
                                     Int16 Data1,
                                     Int16 Data2,
                                     ref uint Error)
        {
            // Channel 2 is set only after channel 1 succeeded, each with its own 16 attempts. On
            // failure, OutputAnalogChannel logs the error and this method logs it again.
            OutputAnalogChannel(FTHandle, 1, Data1, ref Error);

            if (Error == FT_OK)
                OutputAnalogChannel(FTHandle, 2, Data2, ref Error);

            if (Error != FT_OK)
                WriteToLog("OutputAllAnalog: Wystąpił błąd numer: " + Error);
        }

        // 19. Wyzerowanie pojedynczego wyjścia analogowego (Channel 1, 2)
        public void ClearAnalogChannel(int FTHandle,
                                        byte Channel,
                                        ref uint Error)
        {
            // Channel goes out as given, without the 1-based shift the digital methods apply.
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ClearAnalogChannelCommand, Channel, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("ClearAnalogChannel: Wystąpił błąd numer: " + Error);
        }

        // 20. Wyzerowanie wszystkich wyjść analogowych (Data1 - 1, Data2 - 2)
        public void ClearAllAnalog(int FTHandle,
                                    ref uint Error)
        {
            // Takes no payload; both data bytes are sent as 0.
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ClearAllAnalogCommand, 0, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("ClearAllAnalog: Wystąpił błąd numer: " + Error);
        }

        // 21. Maksymalizacja pojedynczego wyjścia analogowego (Channel 1, 2)
        public void SetAnalogChannel(int FTHandle,
                                      byte Channel,
                                      ref uint Error)
        {
            // Channel goes out as given, without the 1-based shift the digital methods apply.
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, SetAnalogChannelCommand, Channel, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("SetAnalogChannel: Wystąpił błąd numer: " + Error);
        }

        // 22. Maksymalizacja wszystkich wyjść analogowych (Data1 - 1, Data2 - 2)
        public void SetAllAnalog(int FTHandle,
                                  ref uint Error)
        {
            // Takes no payload; both data bytes are sent as 0.
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, SetAllAnalogCommand, 0, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("SetAllAnalog: Wystąpił błąd numer: " + Error);
        }

        // 23. Wpisane wartości 0 licznika
        public void ResetCounter(int FTHandle,
                                  ref uint Error)
        {
            int i = CIterationJ;

            // Próba [+1] wykonania rozkazu
            do
            {
                // The command itself carries the request, and the payload bytes are 0.
                Error = Write((uint)FTHandle, ResetCounterCommand, 0, 0);
                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("ResetCounter: Wystąpił błąd numer: " + Error);
        }

        // 24. Odczyt wartości licznika przy użyciu sprzetowego kwadratora
        public short ReadCounter(int FTHandle,
                                  ref uint Error)
        {
            // Uses the same three-byte reply and byte order as ReadAnalogChannel. Because the
            // value is a short, a high byte of 0x80 or more gives a negative result: {0x00, 0x80}
            // gives -32768.
            byte[] cbuf = new byte[3];
            short Data = 0;
            int i = CIterationJ;

            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ReadCounterCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        Data = (short)(cbuf[1] << 8);
                        Data += cbuf[0];
                    }
                }
                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("ReadCounter: Wystąpił błąd numer: " + Error);

            return Data;
        }

        // 25. Ustawienie czasu przerwania drgań styków (sprzetowy Debounce)
        public void SetCounterDebounceTime(int FTHandle,
                                            ushort DebounceTime,
                                            ref uint Error)
        {
            // The ushort is sent low byte first: 300 (0x012C) goes out as 0x2C, 0x01.
            byte Data1 = (byte)DebounceTime;
            byte Data2 = (byte)(DebounceTime >> 8);
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, SetCounterDebounceTimeCommand, Data1, Data2);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("SetCounterDebounceTime: Wystąpił błąd numer: " + Error);
        }

        // 26. Rotacja w lewo
        public void CCWRotation(int FTHandle,
                                 ushort Step,
                                 ref uint Error)
        {
            // Step is split low byte first like the other 16-bit payloads, so any value from 0 to
            // 65535 fits the two payload bytes.
            byte Data1 = (byte)Step;
            byte Data2 = (byte)(Step >> 8);
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, CCWRotationCommand, Data1, Data2);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("CCWRotation: Wystąpił błąd numer: " + Error);
        }

        // 27. Rotacja w prawo
        public void CWRotation(int FTHandle,
                                ushort Step,
                                ref uint Error)
        {
            // Uses the same low-byte-first split as CCWRotation, under CWRotationCommand.
            byte Data1 = (byte)Step;
            byte Data2 = (byte)(Step >> 8);
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, CWRotationCommand, Data1, Data2);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("CWRotation: Wystąpił błąd numer: " + Error);
        }

        // 28. Ustawienie maksimum licznika
        public void SetCounterMax(int FTHandle,
                                   Int16 Max,
                                   ref uint Error)
        {
            // A negative Max is sent as its two's-complement bytes: -2 goes out as 0xFE, 0xFF,
            // because the arithmetic shift keeps the sign.
            byte Data1 = (byte)Max;
            byte Data2 = (byte)(Max >> 8);
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, SetCounterMaxCommand, Data1, Data2);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("SetCounterMax: Wystąpił błąd numer: " + Error);
        }

        // 29. Odczyt maksimum licznika
        public Int16 ReadCounterMax(int FTHandle,
                                     ref uint Error)
        {
            // Decoded like ReadCounter (low byte, high byte, checksum). Returns 0 when every
            // attempt fails.
            byte[] cbuf = new byte[3];
            Int16 Data = 0;
            int i = CIterationJ;

            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ReadCounterMaxCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        Data = (short)(cbuf[1] << 8);
                        Data += cbuf[0];
                    }
                }
                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("ReadCounterMax: Wystąpił błąd numer: " + Error);

            return Data;
        }

        // 30. Odczyt minimum licznika
        public Int16 ReadCounterMin(int FTHandle,
                                     ref uint Error)
        {
            // Decoded like ReadCounter (low byte, high byte, checksum). Returns 0 when every
            // attempt fails.
            byte[] cbuf = new byte[3];
            Int16 Data = 0;
            int i = CIterationJ;

            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ReadCounterMinCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        Data = (short)(cbuf[1] << 8);
                        Data += cbuf[0];
                    }
                }
                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("ReadCounterMin: Wystąpił błąd numer: " + Error);

            return Data;
        }

        // 31. Ustawienie minimum licznika
        public void SetCounterMin(int FTHandle,
                                   Int16 Min,
                                   ref uint Error)
        {
            // Uses the same low-byte-first, two's-complement split as SetCounterMax.
            byte Data1 = (byte)Min;
            byte Data2 = (byte)(Min >> 8);
            int i = CIterationJ;
            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, SetCounterMinCommand, Data1, Data2);
                --i;
            } while ((Error != FT_OK) && (i > 0));
            if (Error != FT_OK)
                WriteToLog("SetCounterMin: Wystąpił błąd numer: " + Error);
        }

        // 32. Odczyt wersji biblioteki
        public double ReadVersionDll()
        {
            return CVersion;
        }

        // 33. Odczyt wersji Firmware
        public double ReadVersionFirmware(int FTHandle,
                                           ref uint Error)
        {
            // The reply is one version byte plus its checksum.
            double Ver = 0;
            byte[] cbuf = new byte[2];
            int i = CIterationJ;

            // Próba [+1] wykonania rozkazu
            do
            {
                Error = Write((uint)FTHandle, ReadVersionFirmwareCommand, 0, 0);
                if (Error == FT_OK)
                {
                    Error = Read((uint)FTHandle, ref cbuf);
                    if (Error == FT_OK)
                    {
                        // Maps byte b to (b − 1) / 10 + 1: byte 1 gives 1.0 and byte 3 gives 1.2.
                        // The subtraction is done on int, so byte 0 gives 0.9. Ver stays 0 when
                        // every attempt fails.
                        Ver = Convert.ToDouble((cbuf[0] - 1)) / 10 + 1;
                    }
                }
                --i;
            } while ((Error != FT_OK) && (i > 0));

            if (Error != FT_OK)
                WriteToLog("ReadVersionFirmware: Wystąpił błąd numer: " + Error);

            return Ver;
        }

        // 34. Zapis do pliku na dysku komputera komunikatów Błędów
        private void WriteToLog(string Message)
        {
            // Appends only when DCM.log already exists, so creating that file turns logging on.
            // The relative path resolves against the process's current directory. Each line is the
            // local time, a space and the message. File exceptions are not caught here and reach
            // the calling method.
            if (File.Exists("DCM.log"))
                File.AppendAllText("DCM.log", DateTime.Now + " " + Message + Environment.NewLine);
        }

        private System.Text.ASCIIEncoding enc = new System.Text.ASCIIEncoding();
    }
}
