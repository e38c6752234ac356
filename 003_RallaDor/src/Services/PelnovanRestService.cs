using System;
using RallaDor.RestModels;
using RallaDor.RestModels.JSON;
using RallaDor.RestModels.Request.SubModels;
using RallaDor.RestModels.Response;
using Newtonsoft.Json;
using RestSharp;
using System.IO;

namespace RallaDor.Services
{
    public class PelnovanRestService
    {
        /// <summary>
        /// Posts the sale with its handle to /CompleteSale and returns the device's envelope, or a
        /// locally built error envelope.
        /// </summary>
        public CompleteSaleResponse CompleteSale(CompleteSale completeSale)
        {
            var result = new CompleteSaleResponse();
            // IpAddress and PortNumber are JsonIgnore, so they shape only this base URL and never
            // reach the body.
            var client = new RestClient($"http://{completeSale.IpAddress}:{completeSale.PortNumber}");
            var request = new RestRequest("/CompleteSale", Method.POST)
            {
                RequestFormat = DataFormat.Json
            };

            // The object is turned into indented JSON text first and that text is attached as the
            // body; the JsonIgnore fields are dropped at this step.
            var json = JsonConvert.SerializeObject(completeSale, Formatting.Indented);
            request.AddJsonBody(json);

            // Execute is synchronous and blocks the calling thread until the device answers or the
            // request fails.
            var response = client.Execute(request);

            // IsSuccessful needs both a completed transport and a success status code. Errors the
            // device reports inside the JSON envelope are therefore handled on this branch and
            // passed through in the deserialized result.
            if (response.IsSuccessful)
            {
                // The deserialized envelope replaces the one created at the top, so the caller
                // gets the device's HasError, ErrorCode, Message and Data as sent.
                result = JsonConvert.DeserializeObject<CompleteSaleResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                }
            }
            else
            {
                // Failure path: the envelope created at the top is returned with Data and
                // ErrorCode still null and RestSharp's error text as Message.
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// Same flow as CompleteSale against /CompletedSale; the body identifies the sale only by
        /// its order number.
        /// </summary>
        public CompletedSaleResponse CompletedSale(CompletedSale completedSale)
        {
            var result = new CompletedSaleResponse();
            var client = new RestClient($"http://{completedSale.IpAddress}:{completedSale.PortNumber}");
            var request = new RestRequest("/CompletedSale", Method.POST)
            {
                RequestFormat = DataFormat.Json,
            };
            var json = JsonConvert.SerializeObject(completedSale, Formatting.Indented);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                result = JsonConvert.DeserializeObject<CompletedSaleResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                }
            }
            else
            {
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// Same flow against /CurrentSale. The parameter shares the method's name, so the request
        /// type is written with its namespace.
        /// </summary>
        public CurrentSaleResponse CurrentSale(RestModels.Request.CurrentSale CurrentSale)
        {
            var result = new CurrentSaleResponse();
            var client = new RestClient($"http://{CurrentSale.IpAddress}:{CurrentSale.PortNumber}");
            var request = new RestRequest("/CurrentSale", Method.POST)
            {
                RequestFormat = DataFormat.Json,
            };
            var json = JsonConvert.SerializeObject(CurrentSale, Formatting.Indented);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                result = JsonConvert.DeserializeObject<CurrentSaleResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                }
            }
            else
            {
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// Cancels by order number: the body carries the handle and a Sale object holding only
        /// OrderNo.
        /// </summary>
        public CancelSaleResponse CancelSale(CancelSale CancelSale)
        {
            var result = new CancelSaleResponse();
            var client = new RestClient($"http://{CancelSale.IpAddress}:{CancelSale.PortNumber}");
            var request = new RestRequest("/CancelSale", Method.POST)
            {
                RequestFormat = DataFormat.Json,
            };
            var json = JsonConvert.SerializeObject(CancelSale, Formatting.Indented);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                result = JsonConvert.DeserializeObject<CancelSaleResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                }
            }
            else
            {
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// Posts a ReturnSale payload under the Sale key to /PartialReturn and returns the device's
        /// return envelope.
        /// </summary>
        public ReturnSaleResponse PartialReturn(PartialReturn partialReturn)
        {
            var result = new ReturnSaleResponse();
            var client = new RestClient($"http://{partialReturn.IpAddress}:{partialReturn.PortNumber}");
            var request = new RestRequest("/PartialReturn", Method.POST)
            {
                RequestFormat = DataFormat.Json
            };

            var json = JsonConvert.SerializeObject(partialReturn, Formatting.Indented);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                result = JsonConvert.DeserializeObject<ReturnSaleResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                }
            }
            else
            {
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// Posts the order-number lookup to /GetReturnableSale. On success the returnable sale
        /// arrives in Data; on transport failure Data stays null.
        /// </summary>
        public GetReturnableSaleResponse GetReturnableSale(GetReturnableSale getReturnableSale)
        {
            var result = new GetReturnableSaleResponse();
            var client = new RestClient($"http://{getReturnableSale.IpAddress}:{getReturnableSale.PortNumber}");
            var request = new RestRequest("/GetReturnableSale", Method.POST)
            {
                RequestFormat = DataFormat.Json
            };

            var json = JsonConvert.SerializeObject(getReturnableSale, Formatting.Indented);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                result = JsonConvert.DeserializeObject<GetReturnableSaleResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                }
            }
            else
            {
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// The only call with custom serializer settings; the rest of its flow matches the other
        /// calls.
        /// </summary>
        public TurmobInfoResponse GetTurmobInfo(RestModels.Request.TurmobInfo turmobInfo)
        {
            var result = new TurmobInfoResponse();
            var client = new RestClient($"http://{turmobInfo.IpAddress}:{turmobInfo.PortNumber}");
            var request = new RestRequest("/GetTurmobInfo", Method.POST)
            {
                RequestFormat = DataFormat.Json
            };


            // Null properties are left out of the body instead of being sent as null, so optional
            // fields the caller did not set are absent from the JSON.
            JsonSerializerSettings settings = new JsonSerializerSettings
            {
                NullValueHandling = NullValueHandling.Ignore,
                Formatting = Formatting.Indented
            };
            var json = JsonConvert.SerializeObject(turmobInfo, settings);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                result = JsonConvert.DeserializeObject<TurmobInfoResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                }
            }
            else
            {
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// Sends the end-of-day options, including the receipt defaults from
        /// PerformEodSaleAdditionalInfo, to /PerformEOD.
        /// </summary>
        public PerformEodResponse PerformEod(PerformEODs PerformEod)
        {
            var result = new PerformEodResponse();
            var client = new RestClient($"http://{PerformEod.IpAddress}:{PerformEod.PortNumber}");
            var request = new RestRequest("/PerformEOD", Method.POST)
            {
                RequestFormat = DataFormat.Json
            };

            var json = JsonConvert.SerializeObject(PerformEod, Formatting.Indented);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                result = JsonConvert.DeserializeObject<PerformEodResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                }
            }
            else
            {
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// Pairs with the device. On success it also marks the settings file as paired, which is
        /// the state PelnovanConnectionIsPaired reports afterwards.
        /// </summary>
        public PairingResponse Pairing(Pairing pairing)
        {
            var result = new PairingResponse();
            var client = new RestClient($"http://{pairing.IpAddress}:{pairing.PortNumber}");
            var request = new RestRequest("/Pairing", Method.POST)
            {
                RequestFormat = DataFormat.Json
            };
            var json = JsonConvert.SerializeObject(pairing, Formatting.Indented);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                result = JsonConvert.DeserializeObject<PairingResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                    // Only the first entry of the device's error list becomes Message. The method
                    // returns before the settings file is touched, so a refused pairing leaves the
                    // stored Paired flag unchanged.
                    result.Message = result.Errors[0];
                    return result;
                }

                // Reached only when both the HTTP call and the device report success; the path is
                // the application base directory plus the file name.
                string readJson = File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory + "\\PelnovanConnect.json");
                PelnovanConnectFile pelnovanConnectFile = JsonConvert.DeserializeObject<PelnovanConnectFile>(readJson);

                pelnovanConnectFile.Paired = true;
                // Formatting to yyyy-MM-dd HH:mm:ss and parsing back drops the fractional seconds,
                // so a time of 10:15:30.742 is stored as 10:15:30.
                pelnovanConnectFile.TransactionDate = Convert.ToDateTime(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"));
                var newJson = JsonConvert.SerializeObject(pelnovanConnectFile, Formatting.Indented);
                // WriteAllText replaces the whole file, so every field read above is written back
                // along with the two changed ones.
                File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory + "\\PelnovanConnect.json", newJson);
            }
            else
            {
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// Posts to /GetDeviceInfo; on success Data holds the serial number, fingerprint, terminal
        /// settings and the terminal list.
        /// </summary>
        public GetDeviceInfoResponse GetDeviceInfo(GetDeviceInfo getDeviceInfo)
        {
            var result = new GetDeviceInfoResponse();
            var client = new RestClient($"http://{getDeviceInfo.IpAddress}:{getDeviceInfo.PortNumber}");
            var request = new RestRequest("/GetDeviceInfo", Method.POST)
            {
                RequestFormat = DataFormat.Json
            };
            var json = JsonConvert.SerializeObject(getDeviceInfo, Formatting.Indented);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                result = JsonConvert.DeserializeObject<GetDeviceInfoResponse>(response.Content);

                if (result.HasError)
                {
                    result.HasError = true;
                }
            }
            else
            {
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }

        /// <summary>
        /// Rereads the file on every call, so a flag written by Pairing is seen at once.
        /// File.ReadAllText throws if the file is absent, so this does not return false in that
        /// case.
        /// </summary>
        public bool PelnovanConnectionIsPaired()
        {
            string readJson = File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory + "\\PelnovanConnect.json");
            PelnovanConnectFile pelnovanConnectFile = JsonConvert.DeserializeObject<PelnovanConnectFile>(readJson);

            if (pelnovanConnectFile.Paired == false)
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Builds the TransactionHandle that callers put into requests and refreshes its stored
        /// date. When numaraArtcakMi is true, the stored sequence goes up by one first. With 41
        /// stored, both the file and the handle then hold 42. With false they keep 41, but the date
        /// is still refreshed.
        /// </summary>
        public TransactionHandle UpdateTransactionHandle(bool numaraArtcakMi = false)
        {
            string readJson = File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory + "\\PelnovanConnect.json");
            PelnovanConnectFile pelnovanConnectFile = JsonConvert.DeserializeObject<PelnovanConnectFile>(readJson);
            // Same truncation as in Pairing: the stored date carries whole seconds only.
            pelnovanConnectFile.TransactionDate = Convert.ToDateTime(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"));
            if (numaraArtcakMi)
            {
                pelnovanConnectFile.TransactionSequence += 1;
            }
            // The file is saved before the handle is built, so the next call starts from the
            // incremented sequence even if this handle is never sent.
            var newJson = JsonConvert.SerializeObject(pelnovanConnectFile, Formatting.Indented);
            File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory + "\\PelnovanConnect.json", newJson);

            // Copies connection details, credentials and keys from the file into the handle; the
            // file's UserName becomes Username here.
            var transactionHandle = new TransactionHandle()
            {
                IpAddress = pelnovanConnectFile.IpAddress,
                PortNumber = pelnovanConnectFile.PortNumber,
                Fingerprint = pelnovanConnectFile.Fingerprint,
                TransactionDate = pelnovanConnectFile.TransactionDate,
                SerialNumber = pelnovanConnectFile.SerialNumber,
                TransactionSequence = pelnovanConnectFile.TransactionSequence,
                Username = pelnovanConnectFile.UserName,
                Password = pelnovanConnectFile.Password,
                ApiKey = pelnovanConnectFile.ApiKey,
                AppToken = pelnovanConnectFile.AppToken,
                IsOffline = pelnovanConnectFile.IsOffline
            };

            return transactionHandle;
        }

        public LoginResponse Login(Login login)
        {
            var result = new LoginResponse();
            var client = new RestClient($"http://{login.IpAddress}:{login.PortNumber}");
            var request = new RestRequest("/Login", Method.POST)
            {
                RequestFormat = DataFormat.Json
            };

            var json = JsonConvert.SerializeObject(login, Formatting.Indented);
            request.AddJsonBody(json);

            var response = client.Execute(request);

            if (response.IsSuccessful)
            {
                // The envelope is kept as sent, apart from the HasError adjustment that follows.
                result = JsonConvert.DeserializeObject<LoginResponse>(response.Content);

                // Error code 82 is treated as success: HasError true with ErrorCode 82 comes back
                // with HasError false. HasError true with a null or any other code stays an error,
                // since null != 82 holds. A body with no error keeps HasError false.
                if (result.HasError == true && result.ErrorCode != 82)
                {
                    result.HasError = true;
                }
                else
                    result.HasError = false;

            }
            else
            {
                // As in the other calls, a failed HTTP call returns the fresh envelope with the
                // transport error text and a null ErrorCode.
                result.HasError = true;
                result.Message = response.ErrorMessage;
            }

            return result;
        }
    }
}
