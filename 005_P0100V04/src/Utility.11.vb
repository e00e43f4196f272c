' Seeds a fixed set of stored values with built-in text, writing each one only when nothing usable
' is stored under its name yet. UTILITYSchreibeFlags first fills the four named strings and the
' numbered flags entries, all of which live outside the method. It then checks the four named
' values and the 151 numbered ones in turn. For each, it reads the current content through
' UTILITYLeseVBREG and calls UTILITYSchreibeVBREG only when that content trims to empty. Every
' read and write passes the same empty first argument and UTILITY_VBREG_BABSY32_Init, so all
' values sit side by side under one location and differ only by name. Non-blank values are never
' overwritten, so calling the method again leaves already filled names unchanged.
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Drawing.Printing


Partial Public Module Utility

    ''' <summary>
    ''' Takes no parameters and returns nothing; its only effects are the fields it assigns and the
    ''' stored values it writes. All the assignments must run before the write phase, because each
    ''' write takes its text straight from those fields.
    ''' </summary>
    Public Sub UTILITYSchreibeFlags()

        ' Has two roles: it receives the read-back for the four named checks, and inside the loop
        ' it holds the entry about to be written.
        Dim Ergebnis As String = ""
        ' Holds the value name built for the current loop index, for example FLAG0042 when n is
        ' 42.
        Dim Wert8AF0 As String = ""
        ' Receives the stored content read inside the loop. It is kept apart from Ergebnis so that
        ' the read does not replace the entry waiting to be written.
        Dim E_X_I_S_T_I_E_R_T As String = ""


        ' The literal pieces joined with & and the line continuation form one string. The method
        ' stores it verbatim under FLAGWWWW and never interprets it.
        flagsWWWW = "zz/SgDY/4TbQ/wDn4n/8A5v/AIipIPF+j3NxFBFPMZJXCKDaygEk4HJXA/GsP+wD/wA8/" & _
            "wBKnstEMV9b"

        ' Also stored verbatim, under FLAGXXXX. The two parts form a single value, so re-wrapping
        ' the literal must keep the exact characters in order.
        flagsXXXX = "/9j/4AAQSkZJRgABAQ" & _
                    "AAAQABAAD/2wBDAAsICAoIBwsKCQoNDAsNERwSEQ8PESIZGhQcKSQrKigkJyct"

        ' With flagsYYYY and flagsZZZZ left empty, the writes for FLAGYYYY and FLAGZZZZ below
        ' store an empty string. A later call then finds those names blank again and repeats the
        ' write.
        flagsYYYY = ""

        flagsZZZZ = ""


        ' In the loop at the end, the index alone decides which name each numbered entry is stored
        ' under: flags(0) goes to FLAG0000 and flags(27) to FLAG0027. Changing an index or moving
        ' text between lines therefore changes which stored name receives which text. Each entry
        ' is a plain fragment of about 80 characters, and the method never joins, checks or
        ' decodes the fragments.
        flags(0) = "MkA3LTA9MCcnOEw5PUNFSElIKzZPVU5GVEBHSEX/2wBDAQwNDREPESESEiFFLicuRUVFRUVFRUVFRUVF"
        flags(1) = "RUVFRUVFRUVFRUVFRUVFRUVFRUVFRUVFRUVFRUVFRUVFRUVFRUX/wAARCAC3AcQD/CIAAhEBAxEB/8QA"
        flags(2) = "HwAAAQUBAQEBAQEAAAAAAAAAAAECAwQFBgcICQoL/8QAtRAAAgEDAwIEAwUFBAQAAAF9AQIDAAQRBRIh"
        flags(3) = "MUEGE1FhByJxFDKBkaEII0KxwRVS0fAkM2JyggkKFhcYGRolJicoKSo0NTY3ODk6Q0RFRkdISUpTVFVW"
        flags(4) = "V1hZWmNkZWZnaGlqc3R1dnd4eXqDhIWGh4iJipKTlJWWl5iZmqKjpKWmp6ipqrKztLW2t7i5usLDxMXG"
        flags(5) = "x8jJytLT1NXW19jZ2uHi4+Tl5ufo6erx8vP09fb3+Pn6/8QAHwEAAwEBAQEBAQEBAQAAAAAAAAECAwQF"
        flags(6) = "BgcICQoL/8QAtREAAgECBAQDBAcFBAQAAQJ3AAECAxEEBSExBhJBUQdhcRMiMoEIFEKRobHBCSMzUvAV"
        flags(7) = "YnLRChYkNOEl8RcYGRomJygpKjU2Nzg5OkNERUZHSElKU1RVVldYWVpjZGVmZ2hpanN0dXZ3eHl6goOE"
        flags(8) = "hYaHiImKkpOUlZaXmJmaoqOkpaanqKmqsrO0tba3uLm6wsPExcbHyMnK0tPU1dbX2Nna4uPk5ebn6Onq"
        flags(9) = "8vP09fb3+Pn6/9oADAP8AAIRAxEAPwD1yiiigAooooAKKKKACiiigAooooAKKKKACiiigAooooAKKKKA"
        flags(10) = "CiiigAooooAKKKKACiiigAooooAKKKKACiiigAooooAKKKKACiiua1DwRZX+tTaqL29trmddriFo9p4U"
        flags(11) = "fxIeyL+XuaTvbQDpaMj1riF+GdpagHTdSu7aTGC+F59MhQqnv1B61g6louuaFHI95eNeRgM6vFPDCSo7"
        flags(12) = "YZCSe/Ax796yc5r7P4/8AdkejQ65ptxqsumQ3kb3sSlnhB5AGM+3cVfrxHUNRmisdKuIrkhma5USF1+b"
        flags(13) = "98464xzjtitqy8JXmoKzWkEkJY4aZriIJu91CMeP1yPrWca8pbR/r7h2PVKK4G1+GjmJP7R1eSV8/OIo"
        flags(14) = "wgx7Yx29R+Fbvh3wZp/hq9ubu0muJZbhQjecUwAPQKo9B/nNbRlN/ErfMR0NFFFaCCiiigAooooAKKKK"
        flags(15) = "ACiiigAooooAKKKKACiiigAooooAKKKKACiiigAooooAKKKaxC9WxQA6imB8tigk7CcYNADiR3OKTevZ"
        ' The loop fetches slot 16 by its number, so this assignment reaches the value FLAG0016
        ' only when WORDGray equals 16.
        flags(WORDGray) = "h+dVpAfLBl5I9OwqNUw/70AIeQAvUUAXh+dGQOvFU3Yn7uVUdgKb1HLE/WgC7vXPUUoIPQ1QwO1SRq7Z"
        flags(17) = "COVHc9aALmaKYgIABJb3I6080AFFRCUEYAJbHSpFyRyMH0oAWiijNABRRRmgAophfBwxApwYHoQaAFoo"
        flags(18) = "ooAKKKKACiiigAooooAK5Xx7YxzaSl0ny30RMVs7KWRS5UneMHj5ByfT3weqooE1dWPDp4zLo+iwugDO"
        flags(19) = "kqbSCQp81hzkHgd8jGOmOK7z4YRx22gz20aou2USHY4YfMo4yOvT8sU/Tyf+E5Xk8pdD/wAiirvhq5eS"
        flags(20) = "82ylsyWaEDsCrsG+h5X/ACKxoRsper/MUviR0tFFFbFBRRRQAUUUUAFFFFABRRRQAUUUUAFFFFABRRRQ"
        flags(21) = "AUUUUAFFFFABRRRQAUhOO9LVWdiTgZGKALAdT3pwNUAMd6UOw6MaALpNVlkMmS0fyg9xzUe5+u4n8aUS"
        flags(22) = "t0bcQfU4oAmU/vOA5yM8jjim5k2k4IZuuDyv4VHuReUQ5H+1TxJulAAwSMmgAQYGWkZ9v8JA/OptisvI"
        flags(23) = "BB555qF0UcuFBPAOegohYqSACy5xuznNAD5YwE+RQDntVbv71dkbYuap9STjk+lACY9BzVmGLbhiBUaQ"
        flags(24) = "s2GOAP1qwABgZH50APoNFFADdi/3R+VO+lQSz7CQo6dT6UxZ27880AWahZm8xVXn19qkDArk5FNaSMNz"
        flags(25) = "+dADl3DO4g+lOyAOarvNvUbDhgenrTXZj97j2HagB/noTjbnB70iTFTgpxng1BSigC8GyMijNUtxAODz"
        flags(26) = "SpKyMxGWyB+BFAFkSBmC4OafVUzNuyBhsdzxThckHBUH6UAWc0ZqLz0wCeKY8pxiIhmPZjigCxRTVzjn"
        flags(27) = "j2p1ABUF9eJYWU11KCY4V3NggcfjxTrq6hsrWW5uXEcMSlnY84H9fpXF+L/E0j2emLpH2e5tL9n83zlc"
        flags(28) = "blVlUrjGV+8ck4xjrSYbGXZ+JbeHXY9adP8AQXM0UW1j5jM77gCpAA+uccj1ro9JYR65Efm+d7uHjuTJ"
        flags(29) = "5gyPYBvxNclFb6Wuq6d5mnKbSeeWM26zMVQ+YUBHOCV9ua6Sy1GyutUjvLKeOS1N+Ajxngq8QTA+rnn3"
        flags(30) = "yazou6l6v8yZPZo7OiiitSgooooAKp6lqKaZAkskbOGfZwyrjgnksQO1XKKTvbQDmz42sPMaNU8yRc5S"
        flags(31) = "O5gZhjrwJM//AK6jl8eWELqht5mdv4I5YWYH0ID5zjn6Vk6heRSyNDPfw3b3cqtpOoQSBXwzhZEDJ/cJ"
        flags(32) = "zjkEY64wMNbOYIv/ABNrov5nm+cXk80nbt+/nd09/bpxXJWrulbma1L5TqZfiTpsLhJLG/Dnou2PJ+g3"
        flags(33) = "1t6B4gg8QwTS29rd26wvsIuYwu44zxgkHrXI6HrY0y5lV7Nr6VWKPdNNunfEXmcBhjHbGR3PNak3i+8M"
        flags(34) = "n7mCFFGQVcFiCCQeQRkcelOWJhTipzloxWb2Owori/8AhL9Q/wCedr/3w3/xVbPh7W5tXa7SeNFaAphk"
        flags(35) = "yAdwz0JPTHrTo4ulWlyweoOLRt0UUV1EhRRRQAUUUUAFFFFABRXhuo/EbX7u9lktr020BY7IkRflHbJI"
        flags(36) = "5NVf+E98S/8AQVl/74T/AArrWDqd0Ye3ie+GqbBt+N24k8d68O/4TzxIf+YrL/3wv+FJ/wAJ14j/AOgr"
        flags(37) = "L/3wv+FP6nPug9uux7qLc4JOAahZChw1eYeCfFmuan4tsbS91CSaCTzN6FV5wjEdB6gV6zLHvGe4rCrS"
        flags(38) = "dN2ZpCamroqUUpGOKSsiw6dBmrUUYVDu5LD5qq09JHUhQeCR1oAldvIChVG30qRNueDgnnFVp23SkZGB"
        flags(39) = "05pscgRic5agC8yhhg96iih8tsnmpFbcoPrTqAE+gqPyVL7yvI96lpD0oAXIqGaUoOByeBQZBzzwOtEj"
        flags(40) = "AKrfL97gmgCuASzuw4UbumfwoDN8r4xkZ5GKejogcq4ZsnHHSoyxY5Y5NACtIzn5iCKbRRQAoODQTzSU"
        flags(41) = "UAFFFFAC5pOtUdcnktvD+pTwsUljtnZWHVTjqK8dtPFeuPdwq2qXJUuARv61vSoSqJtdDKpVUOh7hQPp"
        flags(42) = "iproBLSZlADBGIIHTivBf+Es13zMf2rdYz/fpUqLq3t0CpU5D3XJPQGkOTnPrT9MJfTLSRuXeFGZu5O0"
        flags(43) = "VOIk3bjnJNYs0TurjI0fZ8jfnVgZwATzRS0DOa+IMD3PgrUIYlVpJPLVA3QnzFxXkiyTwrGiSQpM48tQ"
        flags(44) = "bdQQHYMRgclgeOcjIx3Fey+LlV/D8isAymeDIPf96leY3N1Dp0uo7LmQXkaiK1hKlvLRgrfLwcgkk88D"
        flags(45) = "FPluYVJ2lYrXe0aHo5AX5DdsuEDAFTNg7ehxgHFO0dP9MSFRZGMkqRPboQWABG0jB6ep7dz00bOQSQ6O"
        flags(46) = "91czqX+0lpVX58737bT/ACqS3to59UVmMzRSp57QyI6L5uQC3IGeGPBzissOnZ2/mf5irNW1XQ9I8NjH"
        flags(47) = "hnShxxaRdOn3B0rTrN8NjHhrSgOgtIv/AEAVpVoboKKKKBhVPVbA6npk9ms7QGVcCRQCV5z0PWrlFAHl"
        flags(48) = "6+DtW0f+y7m8nsGgs50BWHIb5pFH3io3c+uMCo1dNo+dOn94V6JrscMuj3CXLKsLACRmxgLkZznI6ete"
        flags(49) = "U63J4cEbS2dwWiadokkjt1CFvQERj3rysXhozslfTyvv/wAMXGViG6vhbalOOGyWOQfW3x2rWtpPNtYp"
        flags(50) = "B/GC35sateDfBmk63o8V5fxSSGOaZFG7CyKeATgZOMnHpitibwVc25SHTZoPssahU+0Mxf8AEgc1OIwc"
        flags(51) = "50oqnra3l0GpJPUwa6TwR/x8ap9Yv/QTVX/hENW/57WP5v8A4V0Hh7RG0eGZppRJcXBBk2DCLjgAZ5/G"
        flags(52) = "pwOEq0avNNaWCUk1obFFFFeyZhRRRQAUUUUAFFFFAHzDXr+gfD3QL/QNPu7iCVpp4EkciVhkkAmvIK7H"
        flags(53) = "T/iZrOm6fb2cMFkYreNY1LxsSQBgZ+avYrxqSS5GcNNxT947/wD4Vl4b/wCfWX/v83+NKPhn4a/59JT/"
        flags(54) = "ANt3/wAa4f8A4Wzrv/PvYf8Aft//AIqnD4ta53trD/v2/wD8VXL7LEd/xNeel2PQ9L8D6Ho+oRX1laul"
        flags(55) = "xFnaxlZsZBB4Jx0JpvjTxK/hjSEuYI0luJZBGivnA4JJOOv/ANesPwb8RJte1VdO1C2ijmlBMTw5wSBk"
        flags(56) = "gg57A85qD4v/APIM07/rs38hWShJ1VGoU5Lkbgcu3xN11iSfs3P/AEz/APr0z/hZevett/36/wDr1Q8G"
        flags(57) = "6HbeINdFleSSRxeWz5jIBJGOORXoY+Fuggf666P/AG0H+FdVT2FN2aMYqpJXTOM/4WVrvrb/APfr/wCv"
        flags(58) = "XSeDvHV1rWqLpuoQx+ZIrGOWIY5AyQwz6A9KyPHPgvTfDmkQ3djNO0jziIrI4IwVY54HsKyPh7/yOtgB"
        flags(59) = "3Ev/AKLahwpTpOUUNOcZpNnqPijU59H8O3l7aFRPEE27hkcuo/kTXnP/AAs7xDjAktx9IRXf/EKMReCL"
        flags(60) = "492Mef8Avta8e0Syj1HXLCzmJEc86Rvt64JAOKzw0IOm5SRVZtSsmdF/ws/xF/z1t/8AvyKX/haHiP8A"
        flags(61) = "57Qf9+RXS+IPhto2naFfXtvJdCW3haRQXBBIHfivK4k8yVEPRmAranGjUV4xM5c8d2df/wALP8Rf89oP"
        flags(62) = "+/IqxZfFPW4rlDdLBPFnDJs2nHsR3rqZfhZoa2rMsl2HCZz5g9PpXjo6ilTVGrflQS54bs+l1eO6tVlT"
        flags(63) = "DJIgdSR1BGRXmPjHxrq2ka/JaWbxJDGi4Uxg4yAf6132nbxpVjgtg28YAH+6K8j+JChPGNyo7Rx/+gCu"
        flags(64) = "XDQjKpZo3qyfImg/4WP4g/57Q/8AfoUf8LH8Qf8APeH/AL9CtTwH4N0zxFpFxdX/AJvmJOY12PgY2qf6"
        flags(65) = "1d8X+A9I0Xw3dX9n54miKbdz5HLAH+ddLdBT5OXUx5alua/4lbw18Q7+61i3s9SWOSK5cRh1XayseB04"
        flags(66) = "xnFdv4j1kaDos99sEki4WNGzhmPr+p/CvF/Dv/Iy6V/1+Q/+hivT/iT/AMiqf+u6f1rKtSiqsUluXCT5"
        flags(67) = "G7nEt8R9fLEiaJQewiXik/4WL4g/5+Iv+/K/4VkeHdPh1XX7OyuWZYZpNrFTg4xXqK/DHw6OslwfrMP8"
        flags(68) = "K2qexpu0omcVOWz/ABOE/wCFi+IP+fmP/vyv+FbPhj4g6jc6zb2epCOaK5cRBlUKyMTgHjqM9aseLvA+"
        flags(69) = "i6N4cub6yaXz4ym0NJkcsAePoa4fw6ceJNLP/T3F/wChihRpVINxQ/fjLVntPiX/AJFfVv8Ar1f+VeFW"
        flags(70) = "n/H5D/vj+de6eJzjwvqvvbP/ACrwq2OLqE/7Y/nUYP4GViNz6PvP+PKf/rm38q+bP4vxr6TvP+PK4/65"
        flags(71) = "t/KvmulgvtDr7o+kNK/5BFl/1wT/ANBFXAORVLSTnR7E+tvH/wCgir46CuB7nTHZBRVDXLu4sdInuLPy"
        flags(72) = "/PTbt8xSy8sAcgEdie9eeaz4r8TMsUaXFvArBt3kQFSw47liR17YNIG7K53Hiz/kAv8A9d4P/RqV5Nq7"
        flags(73) = "BPEE7McAJGSf+A1OmsXKMGfTIXkBzvE7D8eQefxrL1G4uJvtV7NagS7Sfkl+UKo4GNuScdeRn2rTZHI2"
        flags(74) = "5zvY3IL+CJtNEonjEZudzPbSBR8znrtwff0robo5v7PnP7mT/wBDjrlr+FEE6LEALK2JhZUVWkcKdwdh"
        flags(75) = "y2QyEk9ST7059f1JriF3s4mWKNoyplwTkqc5C/7P61xYKqqik16/fqa4iGlkeseGyD4a0vBB/wBEi6f7"
        flags(76) = "orSrxJtYvAd1tYRW8uSwkWZiVPXIA285rf0fxh4mkt5RLLaTMkmN8tuc4Kg4+VlHf0rqasXCfNpY9Oor"
        flags(77) = "gf8AhK/EX93T/wDwHf8A+OUf8JX4i/u6f/4Dv/8AHKRod9RXA/8ACV+Iv7un/wDgO/8A8co/4SvxF/d0"
        flags(78) = "/wD8B3/+OUAdlq/2YaRdverI9tHE0kixkhiFGeMEHPHavELpYJbG4e2m8wy6h58agnKDaGCHG7kJnPJ+"
        flags(79) = "ueK7PUvE2vTaZdRzLY+U8TK+2BwdpGDg+Yece1cxFa3Oh+KF1mG8jZorlolSaI7MeRINxwwzwp/zxUTi"
        flags(80) = "tJCvrY9h0extrHT0W0jeNJcSkO7M2SB1JJPpV6vPovF+vTxJLEdNeNxlWW3cgj/v5T/+Er8Rf3dP/wDA"
        flags(81) = "d/8A45VJJKyGd9RXA/8ACV+Iv7un/wDgO/8A8co/4SvxF/d0/wD8B3/+OUwO+orgf+Er8Rf3dP8A/Ad/"
        flags(82) = "/jlT2HiXXp9QtoZ1sfKklVX2wODtJAOD5h5/CgDt6KKKACiiigAooooA851L4S29zeyTWWofZonJYRGL"
        flags(83) = "cF9hyOKqf8Kef/oMr/4D/wD2VVv+Fv6h/wBA22/76aj/AIW9qP8A0DbX/vpq9BLFLT/I5L0ix/wp6X/o"
        flags(84) = "Mp/4Dn/4qsHxZ4Dk8LadFeNfrcrJMItoi24yCc9T6Vq/8Le1H/oHWv8A301Yvifxzd+KLCK0uLWGFI5R"
        flags(85) = "KDGTknBHf61cPrHMubb5Ck6dtBvw5/5HrTf+2v8A6Keux+L/APyDdN/67N/IVx3w5/5HrTf+2v8A6Keu"
        flags(86) = "y+L/APyDNO/66t/IUqn+8R/ruOP8Jnl1jaXd7ciKxhlmmwSFiBJx+Fa6+HfFH8NjqA/76FVPD+vXHhzU"
        flags(87) = "xfWscUkmwptlBxg/QiunHxW1MNn7Daf+Pf41vUdS/upNGcVG2rMR/CniedQJdPvHHUBzn+tb3gfwtrOn"
        flags(88) = "+LbG6vLCWGCPzNzsOBmNgP1Ip/8AwtzU/wDoH2n5t/jTT8W9U7WFn/49/jWMvbyi48qKXIne52fxJ48E"
        flags(89) = "3v8AvR/+hivJfCQz4s0n/r6j/nWrrvxC1HX9Kl0+4trWOKQqS0YbdwQe59qzPB//ACNulf8AXyn86dKn"
        flags(90) = "KnSkpeYVJKUro9r8X/8AIpat/wBez/yrwCzGb2Aesi/zr6A8W8+E9V/69n/lXgNhzqFt/wBdV/nUYT4J"
        flags(91) = "FYjc+kZv+PR/9w/yr5mr6ak5t2H+wf5V8ynqaWC+18iq/Q+htLldtHsACQPs0R4P+wK8i+Ixz4yus9fL"
        flags(92) = "i/8AQFqxbfEzV7W1ht47axKQxrGpKPnAGBn5vaud1nV59d1OW/uljWWQKCsYIUYAAxkn0qqFCcJuTJqT"
        flags(93) = "UopI9P8AhL/yLl3/ANfZ/wDQErV+I3/IkX/1j/8ARi15f4d8baj4ZspLWyhtZI5JPMJmVic4A7MPSrGt"
        flags(94) = "fELVdd0ubT7qCzSGXbuMSMG4II6se4pSoTdbn6XGqkeTlMbw7/yMulf9fkX/AKGK9O+JIP8AwiZbt56D"
        flags(95) = "+deY+Hf+Rk0r/r7i/wDQxXqHxJ/5FRlHTz0P86df+NAUP4cjyK2tpr25jt7aNpZpDhUXqTWz/wAIT4i/"
        flags(96) = "6BNx+n+NZmmajLpOowXtuqNLC25Q4JU8Y5xiuq/4WlrX/PtYf9+3/wDi66KjqJ+4kZxUerMgeCfER/5h"
        flags(97) = "M/6f41e0XwfrttrmnzT6dLHHHcxuzMRwAwJPWrQ+Kesjraaef+2b/wDxdL/wtPWf+fPT/wDviT/4us26"
        flags(98) = "7VrIq0O56F4o/wCRX1T/AK9pP/QTXhMBxPGf9ofzrq9Q+I2rajYT2ctvZJHOhRiiPnBGDjLGuSBKsCOo"
        flags(99) = "5ow9KVOLUgqyUnofSd5/x5XH/XNv5V8112svxT1yWJ42gscOpUkRtnn/AIFXFUsNSlTvzDqzUrWPo3RT"
        flags(100) = "nQ9PPrbR/wDoIrRHQV4pafE/WrO0htkgsmSFFjUtG2SAMDPzV7NayNLawyPgM6Kxx6kVwVaUqbvLqdFO"
        flags(101) = "akrIj1GNJrGRJGCqcZJ6dRXG6xYWizW4NxCMo5GWAzytd3Va906z1FFW9tYpwudvmICVz1we34VkipK6"
        flags(102) = "sedmDTVJVrlMj0jdh+YUg1nam+iS6Vfxx6nbCXyJUwVYEMFPHT1r0A+EbPeSt1eAc4UyhgPzBJ/GsDVP"
        flags(103) = "B9zMwimtlv1XlJ49sbIfxbIPTocH0FXdM5nGcdWr+hxV1KBLfXcgUK1rG+C44SQKoHTqCrk89Mfh0Jk0"
        flags(104) = "OScxx6hA7HJCqjkkeuAtWbbwdeWgAhsJhg5DZg3j6NnI/nWrp3he8klYTqbKHILkkPJKe/OTj6nP0rmw"
        flags(105) = "9BUItXuXOcqjVomKtvpsh2pcx5/2kZR+ZAFaeiWFo327E8JAnUAgjH+rTNbi+EbESZkmu5U7xtLhW9jg"
        flags(106) = "A49q2La0t7KLyrSCKCPJOyJAoye+BW7aKpwkndnP/wBnWv8Az2i/MUf2da/89ovzFdNRUmxzP9nWv/Pa"
        flags(107) = "L8xSjTbUkDzofzFdLRQB5zPqeiajo+prbXkSzxRugikwrOcHaVH8QbqMevrXN6uZYzerbhDJ/aAYK8W4"
        flags(108) = "OphZyDjnB+YZHIHQ8VUttSvNCt4YnhjVZlHMqOD8iIpOB2JyP+Ak96tQ6hHMPt8lzBFi9Qltj7ARA64x"
        flags(109) = "nPfNTP4VfujDmbk3bozfsLzRdB8MWH9oXFpFKqhJLe0k84oxJLHgngDLE9M5AzxnpVsLN1DJcQMrDKsr"
        flags(110) = "Agj1BrjoNR+2Xey21GzlSOPzXdYXyvzY/ibGBjJPuK9G8Ogr4b0tW4ItIgeMfwCrasVTqOTaaMv+zrX/"
        flags(111) = "AJ7RfmKP7Otf+e0X5iumopGpzP8AZ1r/AM9ovzFS21hbJdQsssRZXBABHrXQ0UAFFFFAEV1cLaWs1xIG"
        flags(112) = "KQozsFGSQBngVzn/AAn2mf8APtf/APfj/wCvXQ3yeZYXKf3omH6GuK/sb/YoA1P+E+0z/n2v/wDvx/8A"
        flags(113) = "Xo/4T7TP+fa//wC/H/16y/7G/wBij+xv9igDz7/hHLX/AJ/rn/wCP/xVH/COWv8Az/XP/gEf/iq9B/sb"
        flags(114) = "/Yo/sb/Yro+tVe5l7GB58PDlp3vrr/wBP/xVOHhyy7393/4AH/4uu/8A7G/2KP7G/wBij61V7h7GBz/h"
        flags(115) = "SHRvDmo/b5nv7qdQRHi02BMjBP3jzjNbnibW9E8TaUbKeLUIirB45Ft8lWwR0zyOelSf2N/sUf2N/sVm"
        flags(116) = "6k3Lmb1KUIpWODPhvTe2oX3/AIL/AP7OkPhvT+2oXv8A4Af/AGdd7/Y3+xR/Y3+xWn1mr3J9jDscD/wj"
        flags(117) = "dh/0ELz/AMAD/wDF0f8ACN2H/QRvP/Bf/wDZ1339jf7FH9jf7FH1mr3D2MOxwX/CN6f/ANBG9/8ABf8A"
        flags(118) = "/Z1e0bS9N0nV7W+N7fS/Z5BJs+wY3YPTO/iuv/sb/Yo/sb/YpPEVWrNh7KHYs6t4v0zVNKurLyr+P7RG"
        flags(119) = "Y9/2bO3I64zzXAW2gaZb3MU39o37eWwbH9nYzj/tpXbf2N/sUf2N/sVEKs4K0WVKEZbmmfHmmFNv2e/6"
        flags(120) = "Y/1H/wBevMW8N6aTldRvvx0//wCzru/7G/2KP7G/2KIVZ0/hYShGW5wn/CNaZ21O+/8ABb/9srD1K0Sx"
        flags(121) = "vWhileWMAFXePy2PHdcnH516v/Y3+xXNa34I1DUNQM9q8Cx7QMSMwOfwBrqoYmTl+8ehjUpK3uo5nSdI"
        flags(122) = "tb+2eW5u7iAh9oWK180Hgc53DHXpV8+GtN7alfH/ALh3/wBsrptA8K3Wm2kkV2Y3Zn3L5ZJGMD1A9K1v"
        ' This is the highest index written. The array must hold at least 151 slots or this
        ' assignment throws. If entries are added, the loop bound of 150 has to move with them.
        flags(123) = "7G/2KipiZ8z5XoXGlG2qOX0DTtD0jUUvLmTULt4jujX7JsAbsT8xzjqPpXTan4h0jWNNmsbu3vhFKMEp"
        flags(124) = "B8w5yCD9cU7+xv8AYo/sb/YrnlUlJ8zepooRSsjgz4a03JxqV9jtnTv/ALZR/wAI1pv/AEEr7/wXf/bK"
        flags(125) = "7z+xv9ij+xv9itfrNXuR7KHY4P8A4RrTf+glff8Agu/+2Uv/AAjWmf8AQTvv/Bb/APbK7v8Asb/Yo/sb"
        flags(126) = "/Yo+s1e/5B7KHY4T/hGtM/6Cd9/4Lf8A7ZR/wjWmf9BO+/8ABb/9sru/7G/2KP7G/wBij6zV7/kHsodj"
        flags(127) = "gx4a03vqV8Ppp3/2yl/4RrTP+gnf/wDgt/8Atld3/Y3+xR/Y3+xR9Zq9/wAg9lDscJ/wjWmf9BO//wDB"
        flags(128) = "b/8AbK9Mh8c6ZDBHF9nvzsULnyOuB9azv7G/2KP7G/2KznVnU+JlxhGOxqf8J9pn/Ptf/wDfj/69H/Cf"
        flags(129) = "aZ/z7X//AH4/+vWX/Y3+xR/Y3+xWZRqf8J9pn/Ptf/8Afj/69H/CfaZ/z7X/AP34/wDr1l/2N/sUf2N/"
        flags(130) = "sUAan/CfaZ/z7X//AH4/+vR/wn2mf8+1/wD9+P8A69Zf9jf7FH9jf7FAGp/wn2mf8+1//wB+P/r1y/ir"
        flags(131) = "xvdTTx/2VcXVnbKql90SqxYluhJ6YHPNan9jf7Fc34wtBY28LMMblkdc5wSiMw5+uPrSl/l+YPYt6B4v"
        flags(132) = "ubHVYVvtWutRgkVsxokcvAUENlScHLDj2xXW/wDCfaZ/z7X/AP34/wDr1wOgxTar4lLSKztFZSRuduNp"
        flags(133) = "WRVAIxwcDpXVjRuR8lMmN7akVx8V7ON5Fh0q7fa+1dxC7gGwT3x34qtL8SDfXaRwSyWETMFDNb7se7M3"
        flags(134) = "AH4fU1iLo/mTv8v8U36SkVJ/YX+xVpIwlOW1zJupLjULhjOmwRZREOdwGc5Ynkk9c0ot/wDiWPF3N4px"
        flags(135) = "/wBsmrVmsLhYQkSs7qu2M7lyvPQ7uq+ncduDWNFb30+jXEslxJ9ntyrmOO2U5cDG5nDAj3bHp7YxrzUb"
        flags(136) = "X7lUoXTFgaXT5vNRFkR1McsTdJEPbPb611Gm/EWayEYuWu7lFG1o5Yl3D0+dep9yOfrWRHayLFGLzKuV"
        flags(137) = "JbdtwMdwR1GMZ7jr06WDo3P3a3M/hejOhi+K1m0oSXTLpAZNvykMdpOA2OOp7deK1f8AhYOlf8+99/34"
        flags(138) = "/wDr1wLaRi+A29oP1mxXVnQuT+7qGjog21qaf/CwdK/5977/AL8f/XqW18c6bd3cNvHBeh5nWNS0OACT"
        flags(139) = "gZOaxv7C/wCmdWLDRfK1C2k2Y2Sq35EUiztaKKKAGyIZInQMULKQGABI9+eKz/7Jm/6CU/8A35h/+IrS"
        flags(140) = "ooAzf7Jm/wCglP8A9+Yf/iKP7Jm/6CU//fmH/wCIrSooAzf7Jm/6CU//AH5h/wDiKP7Jm/6CU/8A35h/"
        flags(141) = "+IrSooAzf7Jm/wCglP8A9+Yf/iKP7Jm/6CU//fmH/wCIrSooAzf7Jm/6CU//AH5h/wDiKP7Jm/6CU/8A"
        flags(142) = "35h/+IrSooAzf7Jm/wCglP8A9+Yf/iKP7Jm/6CU//fmH/wCIrSooAzP7Km/6CU//AH5h/wDiKZJp08f/"
        flags(143) = "ADEJyP8ArlD/APEVrUyVN64oAyPsc3/P/P8A9+of/iKT7JN/z/z/APfqH/4irrKVbBptAFT7JN/z/wA/"
        flags(144) = "/fqH/wCIqSPT5pB/yEZx/wBsof8A4irGcZq1EqhRjvzQBR/sqb/oJT/9+Yf/AIij+ypv+glP/wB+Yf8A"
        flags(145) = "4itOigDM/sqb/oJT/wDfmH/4ig6VPj/kJT/9+Yf/AIitOkJwCaAMY2cw/wCX+f8A79Q//EUn2SbH/H/P"
        flags(146) = "/wB+of8A4irnXJ9aSgCCPT5pGI/tCcY/6ZQ//EVJ/ZU3/QSn/wC/MP8A8RVi3LbwQMg9TVhXBYrnOKAM"
        flags(147) = "/wDsqb/oJT/9+Yf/AIil/smb/oJT/wDfmH/4itKigDN/smb/AKCU/wD35h/+IpDpUwH/ACEp/wDvzD/8"
        flags(148) = "RWnQaAMr+zJ9wH9oz4Pfyof/AIikOm3G7H2+4+vkw/8AxFauPxpgTaxIzz2JoAz10ydh/wAhGcf9sYf/"
        flags(149) = "AIimtp0yfe1GfH/XGH/4itQ5z7U3ej5XOfwoAzl02RhkanNj/rjD/wDEU7+ypv8AoJT/APfmH/4irojU"
        flags(150) = "LhQCO+akC7egAHtQBn/2VN/0Ep/+/MP/AMRR/ZM3/QSn/wC/MP8A8RWlRQBm/wBkzf8AQSn/AO/MP/xF"

        ' Flag reinschreiben
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGXXXX", "", Ergebnis)
        ' Because of Trim, a value made only of spaces counts as absent and gets replaced. Any
        ' other content is left as it is, even text that differs from flagsXXXX.
        If Trim(Ergebnis) = "" Then
            ' On first use this stores the whole joined literal from above as one value under
            ' FLAGXXXX.
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGXXXX", flagsXXXX)
        End If

        ' Ergebnis is reused from the previous check. The test depends on this read placing the
        ' content stored under FLAGWWWW into it.
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGWWWW", "", Ergebnis)
        If Trim(Ergebnis) = "" Then
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGWWWW", flagsWWWW)
        End If

        ' Applies the same write-if-blank rule to FLAGYYYY.
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGYYYY", "", Ergebnis)
        If Trim(Ergebnis) = "" Then
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGYYYY", flagsYYYY)
        End If

        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGZZZZ", "", Ergebnis)
        ' The four named checks are independent of each other, so a single missing value is
        ' restored without touching the other three.
        If Trim(Ergebnis) = "" Then
            UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAGZZZZ", flagsZZZZ)
        End If

        ' Runs for n = 0 to 150 inclusive, which is 151 passes covering every numbered entry. The
        ' order of passes has no effect, because each pass reads and writes only its own name.
        For n As Integer = 0 To 150
            Ergebnis = flags(n)
            ' The "0000" format pads the index to four digits: n = 5 gives FLAG0005 and n = 150
            ' gives FLAG0150. Names therefore keep a fixed width and sort in index order.
            Wert8AF0 = "FLAG" & Format(n, "0000")
            ' Reads the content stored under this name, passing an empty default, while Ergebnis
            ' keeps holding flags(n).
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, Wert8AF0, "", E_X_I_S_T_I_E_R_T)
            ' The entry is written only when the stored content is blank or whitespace. A name
            ' that already holds other text keeps it, so stored names can carry text that differs
            ' from the current entries.
            If Trim(E_X_I_S_T_I_E_R_T) = "" Then
                ' Writes flags(n) exactly as assigned above, under the padded name built for this
                ' pass.
                UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, Wert8AF0, Ergebnis)
            End If
        Next n


    End Sub ' UTILITYSchreibeFlags

End Module
