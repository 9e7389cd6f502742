namespace Belnotor.Applications.PMplus.Common {
    using System;
    
    
    /// <summary>
    ///   Eine stark typisierte Ressourcenklasse, um lokalisierte Zeichenfolgen usw. nachzuschlagen.
    /// </summary>
    internal partial class StringResDE {

        /// <summary>
        ///   Sucht eine lokalisierte Ressource vom Typ "System.String".
        /// </summary>
        internal static string str1478 {
            get {
            return ResourceManager.GetString("str1478", resourceCulture);
            }
        }
        
        internal static string str1480 {
            get {
            return ResourceManager.GetString("str1480", resourceCulture);
            }
        }
        internal static string str1481 {
            get {
            return ResourceManager.GetString("str1481", resourceCulture);
            }
        }
        internal static string str1482 {
            get {
            return ResourceManager.GetString("str1482", resourceCulture);
            }
        }
        internal static string str1485 {
            get {
            return ResourceManager.GetString("str1485", resourceCulture);
            }
        }
        internal static string str1486 {
            get {
            return ResourceManager.GetString("str1486", resourceCulture);
            }
        }
        internal static string str1487 {
            get {
            return ResourceManager.GetString("str1487", resourceCulture);
            }
        }
        internal static string str1488 {
            get {
            return ResourceManager.GetString("str1488", resourceCulture);
            }
        }
        internal static string str1489 {
            get {
            return ResourceManager.GetString("str1489", resourceCulture);
            }
        }
        internal static string str1490 {
            get {
            return ResourceManager.GetString("str1490", resourceCulture);
            }
        }
        internal static string str1491 {
            get {
            return ResourceManager.GetString("str1491", resourceCulture);
            }
        }
        internal static string str1492 {
            get {
            return ResourceManager.GetString("str1492", resourceCulture);
            }
        }
        internal static string str1493 {
            get {
            return ResourceManager.GetString("str1493", resourceCulture);
            }
        }
        internal static string str1500 {
            get {
            return ResourceManager.GetString("str1500", resourceCulture);
            }
        }
        internal static string str1501 {
            get {
            return ResourceManager.GetString("str1501", resourceCulture);
            }
        }
        internal static string str1502 {
            get {
            return ResourceManager.GetString("str1502", resourceCulture);
            }
        }
        internal static string str1503 {
            get {
            return ResourceManager.GetString("str1503", resourceCulture);
            }
        }
        internal static string str1504 {
            get {
            return ResourceManager.GetString("str1504", resourceCulture);
            }
        }
        internal static string str1505 {
            get {
            return ResourceManager.GetString("str1505", resourceCulture);
            }
        }
        internal static string str1506 {
            get {
            return ResourceManager.GetString("str1506", resourceCulture);
            }
        }
        internal static string str1507 {
            get {
            return ResourceManager.GetString("str1507", resourceCulture);
            }
        }
        internal static string str1508 {
            get {
            return ResourceManager.GetString("str1508", resourceCulture);
            }
        }
        internal static string str1509 {
            get {
            return ResourceManager.GetString("str1509", resourceCulture);
            }
        }
        internal static string str1510 {
            get {
            return ResourceManager.GetString("str1510", resourceCulture);
            }
        }
        internal static string str1511 {
            get {
            return ResourceManager.GetString("str1511", resourceCulture);
            }
        }
        internal static string str1512 {
            get {
            return ResourceManager.GetString("str1512", resourceCulture);
            }
        }
        internal static string str1513 {
            get {
            return ResourceManager.GetString("str1513", resourceCulture);
            }
        }
        internal static string str1514 {
            get {
            return ResourceManager.GetString("str1514", resourceCulture);
            }
        }
        internal static string str1515 {
            get {
            return ResourceManager.GetString("str1515", resourceCulture);
            }
        }
        internal static string str1516 {
            get {
            return ResourceManager.GetString("str1516", resourceCulture);
            }
        }
        internal static string str1517 {
            get {
            return ResourceManager.GetString("str1517", resourceCulture);
            }
        }
        internal static string str1518 {
            get {
            return ResourceManager.GetString("str1518", resourceCulture);
            }
        }
        internal static string str1520 {
            get {
            return ResourceManager.GetString("str1520", resourceCulture);
            }
        }
        internal static string str1521 {
            get {
            return ResourceManager.GetString("str1521", resourceCulture);
            }
        }
        internal static string str1522 {
            get {
            return ResourceManager.GetString("str1522", resourceCulture);
            }
        }
        internal static string str1523 {
            get {
            return ResourceManager.GetString("str1523", resourceCulture);
            }
        }
        internal static string str1525 {
            get {
            return ResourceManager.GetString("str1525", resourceCulture);
            }
        }
        internal static string str1526 {
            get {
            return ResourceManager.GetString("str1526", resourceCulture);
            }
        }
        internal static string str1527 {
            get {
            return ResourceManager.GetString("str1527", resourceCulture);
            }
        }
        internal static string str1530 {
            get {
            return ResourceManager.GetString("str1530", resourceCulture);
            }
        }
        internal static string str1531 {
            get {
            return ResourceManager.GetString("str1531", resourceCulture);
            }
        }

        internal static string str1535 {
            get {
            return ResourceManager.GetString("str1535", resourceCulture);
            }
        }
        internal static string str1536 {
            get {
            return ResourceManager.GetString("str1536", resourceCulture);
            }
        }
        internal static string str1537 {
            get {
            return ResourceManager.GetString("str1537", resourceCulture);
            }
        }
        internal static string str1550 {
            get {
            return ResourceManager.GetString("str1550", resourceCulture);
            }
        }
        internal static string str1600 {
            get {
            return ResourceManager.GetString("str1600", resourceCulture);
            }
        }
        internal static string str1601 {
            get {
            return ResourceManager.GetString("str1601", resourceCulture);
            }
        }
        internal static string str1602 {
            get {
            return ResourceManager.GetString("str1602", resourceCulture);
            }
        }
        internal static string str1603 {
            get {
            return ResourceManager.GetString("str1603", resourceCulture);
            }
        }
        internal static string str1604 {
            get {
            return ResourceManager.GetString("str1604", resourceCulture);
            }
        }
        internal static string str1605 {
            get {
            return ResourceManager.GetString("str1605", resourceCulture);
            }
        }
        internal static string str1606 {
            get {
            return ResourceManager.GetString("str1606", resourceCulture);
            }
        }
        internal static string str1607 {
            get {
            return ResourceManager.GetString("str1607", resourceCulture);
            }
        }
        internal static string str1608 {
            get {
            return ResourceManager.GetString("str1608", resourceCulture);
            }
        }
        internal static string str1609 {
            get {
            return ResourceManager.GetString("str1609", resourceCulture);
            }
        }
        internal static string str1610 {
            get {
            return ResourceManager.GetString("str1610", resourceCulture);
            }
        }
        internal static string str1611 {
            get {
            return ResourceManager.GetString("str1611", resourceCulture);
            }
        }
        internal static string str1612 {
            get {
            return ResourceManager.GetString("str1612", resourceCulture);
            }
        }
        internal static string str1613 {
            get {
            return ResourceManager.GetString("str1613", resourceCulture);
            }
        }

        internal static string str1614 {
            get {
            return ResourceManager.GetString("str1614", resourceCulture);
            }
        }
        internal static string str1615 {
            get {
            return ResourceManager.GetString("str1615", resourceCulture);
            }
        }
        internal static string str1616 {
            get {
            return ResourceManager.GetString("str1616", resourceCulture);
            }
        }
        internal static string str1617 {
            get {
            return ResourceManager.GetString("str1617", resourceCulture);
            }
        }

        internal static string str1620 {
            get {
            return ResourceManager.GetString("str1620", resourceCulture);
            }
        }
        internal static string str1621 {
            get {
            return ResourceManager.GetString("str1621", resourceCulture);
            }
        }
        internal static string str1622 {
            get {
            return ResourceManager.GetString("str1622", resourceCulture);
            }
        }
        internal static string str1623 {
            get {
            return ResourceManager.GetString("str1623", resourceCulture);
            }
        }
        internal static string str1624 {
            get {
            return ResourceManager.GetString("str1624", resourceCulture);
            }
        }
        internal static string str1625 {
            get {
            return ResourceManager.GetString("str1625", resourceCulture);
            }
        }
        internal static string str1626 {
            get {
            return ResourceManager.GetString("str1626", resourceCulture);
            }
        }
        internal static string str1627 {
            get {
            return ResourceManager.GetString("str1627", resourceCulture);
            }
        }

        internal static string str1700 {
            get {
            return ResourceManager.GetString("str1700", resourceCulture);
            }
        }
        internal static string str1701 {
            get {
            return ResourceManager.GetString("str1701", resourceCulture);
            }
        }
        internal static string str1702 {
            get {
            return ResourceManager.GetString("str1702", resourceCulture);
            }
        }
        internal static string str1703 {
            get {
            return ResourceManager.GetString("str1703", resourceCulture);
            }
        }
        internal static string str1704 {
            get {
            return ResourceManager.GetString("str1704", resourceCulture);
            }
        }
        internal static string str1705 {
            get {
            return ResourceManager.GetString("str1705", resourceCulture);
            }
        }
        internal static string str1706 {
            get {
            return ResourceManager.GetString("str1706", resourceCulture);
            }
        }
        internal static string str1707 {
            get {
            return ResourceManager.GetString("str1707", resourceCulture);
            }
        }
        internal static string str1708 {
            get {
            return ResourceManager.GetString("str1708", resourceCulture);
            }
        }

        internal static string str1800 {
            get {
            return ResourceManager.GetString("str1800", resourceCulture);
            }
        }
        internal static string str1801 {
            get {
            return ResourceManager.GetString("str1801", resourceCulture);
            }
        }
        internal static string str1802 {
            get {
            return ResourceManager.GetString("str1802", resourceCulture);
            }
        }
        internal static string str1803 {
            get {
            return ResourceManager.GetString("str1803", resourceCulture);
            }
        }
        internal static string str1805 {
            get {
            return ResourceManager.GetString("str1805", resourceCulture);
            }
        }
        internal static string str1806 {
            get {
            return ResourceManager.GetString("str1806", resourceCulture);
            }
        }
        internal static string str1807 {
            get {
            return ResourceManager.GetString("str1807", resourceCulture);
            }
        }
        internal static string str1808 {
            get {
            return ResourceManager.GetString("str1808", resourceCulture);
            }
        }

        internal static string str1900 {
            get {
            return ResourceManager.GetString("str1900", resourceCulture);
            }
        }
        internal static string str1901 {
            get {
            return ResourceManager.GetString("str1901", resourceCulture);
            }
        }
        internal static string str2001 {
            get {
            return ResourceManager.GetString("str2001", resourceCulture);
            }
        }
        
        internal static string str2050 {
            get {
            return ResourceManager.GetString("str2050", resourceCulture);
            }
        }
        internal static string str2051 {
            get {
            return ResourceManager.GetString("str2051", resourceCulture);
            }
        }
        internal static string str2052 {
            get {
            return ResourceManager.GetString("str2052", resourceCulture);
            }
        }
        internal static string str2100 {
            get {
            return ResourceManager.GetString("str2100", resourceCulture);
            }
        }
        internal static string str2105 {
            get {
            return ResourceManager.GetString("str2105", resourceCulture);
            }
        }
        internal static string str2106 {
            get {
            return ResourceManager.GetString("str2106", resourceCulture);
            }
        }
        internal static string str2200 {
            get {
            return ResourceManager.GetString("str2200", resourceCulture);
            }
        }
        internal static string str2201 {
            get {
            return ResourceManager.GetString("str2201", resourceCulture);
            }
        }
        internal static string str2202 {
            get {
            return ResourceManager.GetString("str2202", resourceCulture);
            }
        }
        internal static string str2203 {
            get {
            return ResourceManager.GetString("str2203", resourceCulture);
            }
        }
        internal static string str2204 {
            get {
            return ResourceManager.GetString("str2204", resourceCulture);
            }
        }
        internal static string str2205 {
            get {
            return ResourceManager.GetString("str2205", resourceCulture);
            }
        }
        internal static string str2206 {
            get {
            return ResourceManager.GetString("str2206", resourceCulture);
            }
        }
        internal static string str2207 {
            get {
            return ResourceManager.GetString("str2207", resourceCulture);
            }
        }
        internal static string str2208 {
            get {
            return ResourceManager.GetString("str2208", resourceCulture);
            }
        }
        internal static string str2209 {
            get {
            return ResourceManager.GetString("str2209", resourceCulture);
            }
        }
        internal static string str2210 {
            get {
            return ResourceManager.GetString("str2210", resourceCulture);
            }
        }
        internal static string str2211 {
            get {
            return ResourceManager.GetString("str2211", resourceCulture);
            }
        }
        internal static string str2212 {
            get {
            return ResourceManager.GetString("str2212", resourceCulture);
            }
        }
        internal static string str2213 {
            get {
            return ResourceManager.GetString("str2213", resourceCulture);
            }
        }
        internal static string str2214 {
            get {
            return ResourceManager.GetString("str2214", resourceCulture);
            }
        }
        internal static string str2215 {
            get {
            return ResourceManager.GetString("str2215", resourceCulture);
            }
        }
        internal static string str2216 {
            get {
            return ResourceManager.GetString("str2216", resourceCulture);
            }
        }
        internal static string str2220 {
            get {
            return ResourceManager.GetString("str2220", resourceCulture);
            }
        }
        internal static string str2221 {
            get {
            return ResourceManager.GetString("str2221", resourceCulture);
            }
        }
        internal static string str2250 {
            get {
            return ResourceManager.GetString("str2250", resourceCulture);
            }
        }
        internal static string str2251 {
            get {
            return ResourceManager.GetString("str2251", resourceCulture);
            }
        }
        internal static string str2252 {
            get {
            return ResourceManager.GetString("str2252", resourceCulture);
            }
        }
        internal static string str2253 {
            get {
            return ResourceManager.GetString("str2253", resourceCulture);
            }
        }
        internal static string str2254 {
            get {
            return ResourceManager.GetString("str2254", resourceCulture);
            }
        }
        internal static string str2255 {
            get {
            return ResourceManager.GetString("str2255", resourceCulture);
            }
        }
        internal static string str2256 {
            get {
            return ResourceManager.GetString("str2256", resourceCulture);
            }
        }
        internal static string str2257 {
            get {
            return ResourceManager.GetString("str2257", resourceCulture);
            }
        }
        internal static string str2260 {
            get {
            return ResourceManager.GetString("str2260", resourceCulture);
            }
        }
        internal static string str2261 {
            get {
            return ResourceManager.GetString("str2261", resourceCulture);
            }
        }
        internal static string str2262 {
            get {
            return ResourceManager.GetString("str2262", resourceCulture);
            }
        }
        internal static string str2263 {
            get {
            return ResourceManager.GetString("str2263", resourceCulture);
            }
        }
        internal static string str2264 {
            get {
            return ResourceManager.GetString("str2264", resourceCulture);
            }
        }
        internal static string str2270 {
            get {
            return ResourceManager.GetString("str2270", resourceCulture);
            }
        }
        internal static string str2271 {
            get {
            return ResourceManager.GetString("str2271", resourceCulture);
            }
        }
        internal static string str2272 {
            get {
            return ResourceManager.GetString("str2272", resourceCulture);
            }
        }
        internal static string str2280 {
            get {
            return ResourceManager.GetString("str2280", resourceCulture);
            }
        }
        internal static string str2281 {
            get {
            return ResourceManager.GetString("str2281", resourceCulture);
            }
        }
        internal static string str2282 {
            get {
            return ResourceManager.GetString("str2282", resourceCulture);
            }
        }
        internal static string str2283 {
            get {
            return ResourceManager.GetString("str2283", resourceCulture);
            }
        }
        internal static string str2284 {
            get {
            return ResourceManager.GetString("str2284", resourceCulture);
            }
        }
        internal static string str2285 {
            get {
            return ResourceManager.GetString("str2285", resourceCulture);
            }
        }
        internal static string str2286 {
            get {
            return ResourceManager.GetString("str2286", resourceCulture);
            }
        }
        internal static string str2287 {
            get {
            return ResourceManager.GetString("str2287", resourceCulture);
            }
        }
        internal static string str2288 {
            get {
            return ResourceManager.GetString("str2288", resourceCulture);
            }
        }
        internal static string str2289 {
            get {
            return ResourceManager.GetString("str2289", resourceCulture);
            }
        }
        internal static string str2290 {
            get {
            return ResourceManager.GetString("str2290", resourceCulture);
            }
        }
        internal static string str2291 {
            get {
            return ResourceManager.GetString("str2291", resourceCulture);
            }
        }
        internal static string str2292 {
            get {
            return ResourceManager.GetString("str2292", resourceCulture);
            }
        }
        internal static string str2293 {
            get {
            return ResourceManager.GetString("str2293", resourceCulture);
            }
        }

        internal static string str2301 {
            get {
            return ResourceManager.GetString("str2301", resourceCulture);
            }
        }
        internal static string str2302 {
            get {
            return ResourceManager.GetString("str2302", resourceCulture);
            }
        }
        internal static string str2303 {
            get {
            return ResourceManager.GetString("str2303", resourceCulture);
            }
        }
        internal static string str2304 {
            get {
            return ResourceManager.GetString("str2304", resourceCulture);
            }
        }
        internal static string str2305 {
            get {
            return ResourceManager.GetString("str2305", resourceCulture);
            }
        }
        internal static string str2306 {
            get {
            return ResourceManager.GetString("str2306", resourceCulture);
            }
        }
        internal static string str2307 {
            get {
            return ResourceManager.GetString("str2307", resourceCulture);
            }
        }
        internal static string str2308 {
            get {
            return ResourceManager.GetString("str2308", resourceCulture);
            }
        }
        internal static string str2309 {
            get {
            return ResourceManager.GetString("str2309", resourceCulture);
            }
        }
        internal static string str2310 {
            get {
            return ResourceManager.GetString("str2310", resourceCulture);
            }
        }
        internal static string str2311 {
            get {
            return ResourceManager.GetString("str2311", resourceCulture);
            }
        }
        internal static string str2312 {
            get {
            return ResourceManager.GetString("str2312", resourceCulture);
            }
        }
        internal static string str2313 {
            get {
            return ResourceManager.GetString("str2313", resourceCulture);
            }
        }
        internal static string str2314 {
            get {
            return ResourceManager.GetString("str2314", resourceCulture);
            }
        }
        internal static string str2315 {
            get {
            return ResourceManager.GetString("str2315", resourceCulture);
            }
        }
        internal static string str2316 {
            get {
            return ResourceManager.GetString("str2316", resourceCulture);
            }
        }
        internal static string str2317 {
            get {
            return ResourceManager.GetString("str2317", resourceCulture);
            }
        }
        internal static string str2318 {
            get {
            return ResourceManager.GetString("str2318", resourceCulture);
            }
        }
        internal static string str2319 {
            get {
            return ResourceManager.GetString("str2319", resourceCulture);
            }
        }
        internal static string str2320 {
            get {
            return ResourceManager.GetString("str2320", resourceCulture);
            }
        }
        internal static string str2321 {
            get {
            return ResourceManager.GetString("str2321", resourceCulture);
            }
        }
        internal static string str2322 {
            get {
            return ResourceManager.GetString("str2322", resourceCulture);
            }
        }
        internal static string str2323 {
            get {
            return ResourceManager.GetString("str2323", resourceCulture);
            }
        }
        internal static string str2324 {
            get {
            return ResourceManager.GetString("str2324", resourceCulture);
            }
        }
        internal static string str2325 {
            get {
            return ResourceManager.GetString("str2325", resourceCulture);
            }
        }
        internal static string str2326 {
            get {
            return ResourceManager.GetString("str2326", resourceCulture);
            }
        }
        internal static string str2327 {
            get {
            return ResourceManager.GetString("str2327", resourceCulture);
            }
        }
        internal static string str2328 {
            get {
            return ResourceManager.GetString("str2328", resourceCulture);
            }
        }
        internal static string str2329 {
            get {
            return ResourceManager.GetString("str2329", resourceCulture);
            }
        }
        internal static string str2330 {
            get {
            return ResourceManager.GetString("str2330", resourceCulture);
            }
        }
        internal static string str2331 {
            get {
            return ResourceManager.GetString("str2331", resourceCulture);
            }
        }
        internal static string str2332 {
            get {
            return ResourceManager.GetString("str2332", resourceCulture);
            }
        }
        internal static string str2333 {
            get {
            return ResourceManager.GetString("str2333", resourceCulture);
            }
        }
        internal static string str2334 {
            get {
            return ResourceManager.GetString("str2334", resourceCulture);
            }
        }
        internal static string str2335 {
            get {
            return ResourceManager.GetString("str2335", resourceCulture);
            }
        }
        internal static string str2336 {
            get {
            return ResourceManager.GetString("str2336", resourceCulture);
            }
        }
        internal static string str2337 {
            get {
            return ResourceManager.GetString("str2337", resourceCulture);
            }
        }
        internal static string str2338 {
            get {
            return ResourceManager.GetString("str2338", resourceCulture);
            }
        }
        internal static string str2350 {
            get {
            return ResourceManager.GetString("str2350", resourceCulture);
            }
        }
        internal static string str2351 {
            get {
            return ResourceManager.GetString("str2351", resourceCulture);
            }
        }
        internal static string str2352 {
            get {
            return ResourceManager.GetString("str2352", resourceCulture);
            }
        }
        internal static string str2353 {
            get {
            return ResourceManager.GetString("str2353", resourceCulture);
            }
        }
        internal static string str2354 {
            get {
            return ResourceManager.GetString("str2354", resourceCulture);
            }
        }
        internal static string str2355 {
            get {
            return ResourceManager.GetString("str2355", resourceCulture);
            }
        }
        internal static string str2356 {
            get {
            return ResourceManager.GetString("str2356", resourceCulture);
            }
        }
        internal static string str2357 {
            get {
            return ResourceManager.GetString("str2357", resourceCulture);
            }
        }
        internal static string str2358 {
            get {
            return ResourceManager.GetString("str2358", resourceCulture);
            }
        }
        internal static string str2359 {
            get {
            return ResourceManager.GetString("str2359", resourceCulture);
            }
        }
        internal static string str2360 {
            get {
            return ResourceManager.GetString("str2360", resourceCulture);
            }
        }
        internal static string str2361 {
            get {
            return ResourceManager.GetString("str2361", resourceCulture);
            }
        }
        internal static string str2362 {
            get {
            return ResourceManager.GetString("str2362", resourceCulture);
            }
        }
        internal static string str2363 {
            get {
            return ResourceManager.GetString("str2363", resourceCulture);
            }
        }
        internal static string str2364 {
            get {
            return ResourceManager.GetString("str2364", resourceCulture);
            }
        }
        internal static string str2365 {
            get {
            return ResourceManager.GetString("str2365", resourceCulture);
            }
        }
        internal static string str2366 {
            get {
            return ResourceManager.GetString("str2366", resourceCulture);
            }
        }
        internal static string str2367 {
            get {
            return ResourceManager.GetString("str2367", resourceCulture);
            }
        }
        internal static string str2368 {
            get {
            return ResourceManager.GetString("str2368", resourceCulture);
            }
        }
        internal static string str2369 {
            get {
            return ResourceManager.GetString("str2369", resourceCulture);
            }
        }
        internal static string str2370 {
            get {
            return ResourceManager.GetString("str2370", resourceCulture);
            }
        }
        internal static string str2371 {
            get {
            return ResourceManager.GetString("str2371", resourceCulture);
            }
        }
        internal static string str2372 {
            get {
            return ResourceManager.GetString("str2372", resourceCulture);
            }
        }
        internal static string str2373 {
            get {
            return ResourceManager.GetString("str2373", resourceCulture);
            }
        }
        internal static string str2374 {
            get {
            return ResourceManager.GetString("str2374", resourceCulture);
            }
        }
        internal static string str2375 {
            get {
            return ResourceManager.GetString("str2375", resourceCulture);
            }
        }
        internal static string str2376 {
            get {
            return ResourceManager.GetString("str2376", resourceCulture);
            }
        }
        internal static string str2377 {
            get {
            return ResourceManager.GetString("str2377", resourceCulture);
            }
        }
        internal static string str2378 {
            get {
            return ResourceManager.GetString("str2378", resourceCulture);
            }
        }
        internal static string str2379 {
            get {
            return ResourceManager.GetString("str2379", resourceCulture);
            }
        }

        internal static string str2380 {
            get {
            return ResourceManager.GetString("str2380", resourceCulture);
            }
        }
        internal static string str2381 {
            get {
            return ResourceManager.GetString("str2381", resourceCulture);
            }
        }
        internal static string str2382 {
            get {
            return ResourceManager.GetString("str2382", resourceCulture);
            }
        }
        internal static string str2383 {
            get {
            return ResourceManager.GetString("str2383", resourceCulture);
            }
        }
        internal static string str2384 {
            get {
            return ResourceManager.GetString("str2384", resourceCulture);
            }
        }
        internal static string str2385 {
            get {
            return ResourceManager.GetString("str2385", resourceCulture);
            }
        }
        internal static string str2386 {
            get {
            return ResourceManager.GetString("str2386", resourceCulture);
            }
        }
        internal static string str2387 {
            get {
            return ResourceManager.GetString("str2387", resourceCulture);
            }
        }
        internal static string str2388 {
            get {
            return ResourceManager.GetString("str2388", resourceCulture);
            }
        }
        internal static string str2389 {
            get {
            return ResourceManager.GetString("str2389", resourceCulture);
            }
        }
        internal static string str2390 {
            get {
            return ResourceManager.GetString("str2390", resourceCulture);
            }
        }
        internal static string str2391 {
            get {
            return ResourceManager.GetString("str2391", resourceCulture);
            }
        }
        internal static string str2395 {
            get {
            return ResourceManager.GetString("str2395", resourceCulture);
            }
        }
        internal static string str2396 {
            get {
            return ResourceManager.GetString("str2396", resourceCulture);
            }
        }
        internal static string str2397 {
            get {
            return ResourceManager.GetString("str2397", resourceCulture);
            }
        }

        internal static string str2400 {
            get {
            return ResourceManager.GetString("str2400", resourceCulture);
            }
        }
        internal static string str2401 {
            get {
            return ResourceManager.GetString("str2401", resourceCulture);
            }
        }
        internal static string str2402 {
            get {
            return ResourceManager.GetString("str2402", resourceCulture);
            }
        }
        internal static string str2403 {
            get {
            return ResourceManager.GetString("str2403", resourceCulture);
            }
        }
        internal static string str2404 {
            get {
            return ResourceManager.GetString("str2404", resourceCulture);
            }
        }
        internal static string str2405 {
            get {
            return ResourceManager.GetString("str2405", resourceCulture);
            }
        }
        internal static string str2406 {
            get {
            return ResourceManager.GetString("str2406", resourceCulture);
            }
        }
        internal static string str2407 {
            get {
            return ResourceManager.GetString("str2407", resourceCulture);
            }
        }
        internal static string str2408 {
            get {
            return ResourceManager.GetString("str2408", resourceCulture);
            }
        }
        internal static string str2409 {
            get {
            return ResourceManager.GetString("str2409", resourceCulture);
            }
        }
        internal static string str2410 {
            get {
            return ResourceManager.GetString("str2410", resourceCulture);
            }
        }
        internal static string str2420 {
            get {
            return ResourceManager.GetString("str2420", resourceCulture);
            }
        }
        internal static string str2430 {
            get {
            return ResourceManager.GetString("str2430", resourceCulture);
            }
        }
        internal static string str2431 {
            get {
            return ResourceManager.GetString("str2431", resourceCulture);
            }
        }

        internal static string str2450 {
            get {
            return ResourceManager.GetString("str2450", resourceCulture);
            }
        }
        internal static string str2451 {
            get {
            return ResourceManager.GetString("str2451", resourceCulture);
            }
        }
        internal static string str2452 {
            get {
            return ResourceManager.GetString("str2452", resourceCulture);
            }
        }
        internal static string str2453 {
            get {
            return ResourceManager.GetString("str2453", resourceCulture);
            }
        }
        internal static string str2454 {
            get {
            return ResourceManager.GetString("str2454", resourceCulture);
            }
        }
        internal static string str2455 {
            get {
            return ResourceManager.GetString("str2455", resourceCulture);
            }
        }
        internal static string str2456 {
            get {
            return ResourceManager.GetString("str2456", resourceCulture);
            }
        }
        internal static string str2457 {
            get {
            return ResourceManager.GetString("str2457", resourceCulture);
            }
        }
        internal static string str2458 {
            get {
            return ResourceManager.GetString("str2458", resourceCulture);
            }
        }
        internal static string str2459 {
            get {
            return ResourceManager.GetString("str2459", resourceCulture);
            }
        }

        internal static string str2460 {
            get {
            return ResourceManager.GetString("str2460", resourceCulture);
            }
        }
        internal static string str2461 {
            get {
            return ResourceManager.GetString("str2461", resourceCulture);
            }
        }
        internal static string str2462 {
            get {
            return ResourceManager.GetString("str2462", resourceCulture);
            }
        }
        internal static string str2463 {
            get {
            return ResourceManager.GetString("str2463", resourceCulture);
            }
        }
        internal static string str2464 {
            get {
            return ResourceManager.GetString("str2464", resourceCulture);
            }
        }
        internal static string str2465 {
            get {
            return ResourceManager.GetString("str2465", resourceCulture);
            }
        }
        internal static string str2466 {
            get {
            return ResourceManager.GetString("str2466", resourceCulture);
            }
        }
        internal static string str2470 {
            get {
            return ResourceManager.GetString("str2470", resourceCulture);
            }
        }
        internal static string str2471 {
            get {
            return ResourceManager.GetString("str2471", resourceCulture);
            }
        }
        internal static string str2472 {
            get {
            return ResourceManager.GetString("str2472", resourceCulture);
            }
        }
        internal static string str2473 {
            get {
            return ResourceManager.GetString("str2473", resourceCulture);
            }
        }
        internal static string str2474 {
            get {
            return ResourceManager.GetString("str2474", resourceCulture);
            }
        }
        internal static string str2475 {
            get {
            return ResourceManager.GetString("str2475", resourceCulture);
            }
        }
        internal static string str2476 {
            get {
            return ResourceManager.GetString("str2476", resourceCulture);
            }
        }
        internal static string str2477 {
            get {
            return ResourceManager.GetString("str2477", resourceCulture);
            }
        }
        internal static string str2480 {
            get {
            return ResourceManager.GetString("str2480", resourceCulture);
            }
        }
        internal static string str2481 {
            get {
            return ResourceManager.GetString("str2481", resourceCulture);
            }
        }
        internal static string str2482 {
            get {
            return ResourceManager.GetString("str2482", resourceCulture);
            }
        }
        internal static string str2490 {
            get {
            return ResourceManager.GetString("str2490", resourceCulture);
            }
        }
        internal static string str2491 {
            get {
            return ResourceManager.GetString("str2491", resourceCulture);
            }
        }
        internal static string str2492 {
            get {
            return ResourceManager.GetString("str2492", resourceCulture);
            }
        }

        internal static string str2500 {
            get {
            return ResourceManager.GetString("str2500", resourceCulture);
            }
        }
        internal static string str2501 {
            get {
            return ResourceManager.GetString("str2501", resourceCulture);
            }
        }
        internal static string str2502 {
            get {
            return ResourceManager.GetString("str2502", resourceCulture);
            }
        }
        internal static string str2510 {
            get {
            return ResourceManager.GetString("str2510", resourceCulture);
            }
        }
        internal static string str2511 {
            get {
            return ResourceManager.GetString("str2511", resourceCulture);
            }
        }
        internal static string str2512 {
            get {
            return ResourceManager.GetString("str2512", resourceCulture);
            }
        }
        internal static string str2520 {
            get {
            return ResourceManager.GetString("str2520", resourceCulture);
            }
        }

        internal static string str2530 {
            get {
            return ResourceManager.GetString("str2530", resourceCulture);
            }
        }
        internal static string str2531 {
            get {
            return ResourceManager.GetString("str2531", resourceCulture);
            }
        }
        internal static string str2532 {
            get {
            return ResourceManager.GetString("str2532", resourceCulture);
            }
        }
        internal static string str2540 {
            get {
            return ResourceManager.GetString("str2540", resourceCulture);
            }
        }

    }
}
