#01 Auslegung Sicherheitsventile                                                           <PROGPFAD>P0100V04.exe                   0226 P0100V04.BMP
#01 Elektro Pneumatisches Abblaseventil                                                    <PROGPFAD>P0109V04.exe                   0109 P0109V04.BMP
#01 Auslegung Rückschlagklappe / Stellklappe                                               <PROGPFAD>P0101V03.exe                   0243 P0101V03.BMP
#01 Auslegung Absperrventil                                                                <PROGPFAD>P0102V02.exe                   0204 P0102V02.BMP
#01 Deckblatt                                                                              <PROGPFAD>CSHEETV01.exe                  0900 CSHEETV01.BMP
#01 WORD-Report                                                                            <PROGPFAD>REPORTV01.exe                  0901 REPORTV01.BMP
#01 Textmodul                                                                              <PROGPFAD>TMODULV01.exe                  0902 TMODULV01.BMP
#02 Sizing of Safety Valves                                                                <PROGPFAD>P0100V04.exe                   0226 P0100V04.BMP
#02 Electro Pneumatic Relief Valve                                                         <PROGPFAD>P0109V04.exe                   0109 P0109V04.BMP
#02 Sizing Non-Return Valve                                                                <PROGPFAD>P0101V03.exe                   0243 P0101V03.BMP
#02 Sizing High-Pressure Stop Valve                                                        <PROGPFAD>P0102V02.exe                   0204 P0102V02.BMP
#02 Cover Sheet                                                                            <PROGPFAD>CSHEETV01.exe                  0900 CSHEETV01.BMP
#02 WORD-Report                                                                            <PROGPFAD>REPORTV01.exe                  0901 REPORTV01.BMP
#02 Text Modul                                                                             <PROGPFAD>TMODULV01.exe                  0902 TMODULV01.BMP
