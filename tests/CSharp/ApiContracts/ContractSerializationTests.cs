using System;
using System.Linq;
using System.Text.Json;
using NORROVIO.ApiContracts.Models;
using NORROVIO.ApiContracts.Models.RegelstreckenKalkulation;
using NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.Applikationen;
using NORROVIO.ApiContracts.Models.RegelstreckenKalkulation.UebertragungsElement;
using Xunit;

namespace NORROVIO.Tests.ApiContracts
{
    public class ContractSerializationTests
    {
        [Fact]
        public void RequestIsWrittenWithJsonNamesAndTypeNamesAndReadBack()
        {
            var request = new RegelstreckeKalkulationsRequest
            {
                Applikation = new AllgemeineLastRequest
                {
                    Zeitpunkte = Array.Empty<AllgemeineLastZeitpunktRequest>(),
                    ApplikationsDaten = new AllgemeineLastApplikationsDatenRequest { RadialForce = 1, AxialForce = 2, Steifigkeit = 3 },
                    Betriebsdaten = new BetriebsdatenRequest { Betriebsdauer = 8 },
                },
                Uebertragungen = new IRequestUebertragungsElement[]
                {
                    new StirnradstufeRequest { Id = 1, DurchmesserM2 = 20 },
                    new WellenkupplungRequest { Id = 2, Verdrehspiel = 0.5 },
                },
            };

            var json = JsonSerializer.Serialize(request);
            using var document = JsonDocument.Parse(json);
            var root = document.RootElement;

            Assert.Equal("GeneralLoad", root.GetProperty("Application").GetProperty("Type").GetString());
            Assert.Equal(8, root.GetProperty("Application").GetProperty("OperatingParameters").GetProperty("OperatingDuration").GetDouble());
            var transmissions = root.GetProperty("Transmissions").EnumerateArray().ToArray();
            Assert.Equal("Spurstage", transmissions[0].GetProperty("Type").GetString());
            Assert.Equal(20, transmissions[0].GetProperty("DiameterM2").GetDouble());
            Assert.Equal("Coupling", transmissions[1].GetProperty("Type").GetString());
            Assert.Equal(JsonValueKind.Null, root.GetProperty("Motor").ValueKind);

            var back = JsonSerializer.Deserialize<RegelstreckeKalkulationsRequest>(json)!;
            Assert.IsType<AllgemeineLastRequest>(back.Applikation);
            Assert.Equal(0.5, Assert.IsType<WellenkupplungRequest>(back.Uebertragungen.Last()).Verdrehspiel);
        }

        [Fact]
        public void ResponseElementsAreReadBackByTheirTypeName()
        {
            var response = new RegelstreckenKalkulationsResponse
            {
                UebertragungsElemente = new IResponseUebertragungsElement[]
                {
                    new DurchgehendeWelleResponse { Id = 1, Uebersetzung = 1 },
                    new RiemenstufeResponse { Id = 2, Uebersetzung = 2.5 },
                },
                MessuhrElemente = Array.Empty<MessuhrResponse>(),
            };

            var json = JsonSerializer.Serialize(response);
            var back = JsonSerializer.Deserialize<RegelstreckenKalkulationsResponse>(json)!;

            Assert.Contains("\"Type\":\"Beltstage\"", json);
            Assert.IsType<DurchgehendeWelleResponse>(back.UebertragungsElemente.First());
            Assert.Equal(2.5, Assert.IsType<RiemenstufeResponse>(back.UebertragungsElemente.Last()).Uebersetzung);
        }
    }
}
