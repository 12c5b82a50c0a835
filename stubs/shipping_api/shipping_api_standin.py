#!/usr/bin/env python3
"""Stand-in for the shipping service's REST API (the service itself cannot be had here).

Serves HTTPS on localhost with its own certificate. Basic auth with one of the API keys given at
the start (user = key, empty password), "access denied" otherwise. Shipments are kept in memory,
separately for each key.

    GET    /v1/carriers            its own carrier list
    POST   /v1/shipments           checks the body, keeps the shipment, answers id,
                                   carrier_tracking_no, tracking_url, label_url and a price from
                                   its own tariff by weight; {"errors": [...]} otherwise
    GET    /v1/shipments/{id}      a kept shipment
    DELETE /v1/shipments/{id}      204, or 404 {"errors":["Shipment id not found."]}
    POST   /v1/pickup_requests     books the open shipments of that carrier, or an error that
                                   names "no shipments"
    GET    /labels/{id}.pdf        a small PDF label made from the shipment

    shipping_api_standin.py --port 8443 --cert cert.pem --key key.pem --keys KEY1,KEY2
"""
import argparse, base64, hashlib, itertools, json, re, ssl, threading
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer

CARRIERS = [
    {"name": "dhl", "display_name": "DHL", "services": ["standard", "one_day", "returns"]},
    {"name": "dpd", "display_name": "DPD", "services": ["standard", "one_day", "returns"]},
    {"name": "hermes", "display_name": "Hermes", "services": ["standard", "returns"]},
    {"name": "ups", "display_name": "UPS", "services": ["standard", "one_day", "returns"]},
    {"name": "gls", "display_name": "GLS", "services": ["standard", "returns"]},
    {"name": "fedex", "display_name": "FedEx", "services": ["standard", "one_day"]},
]
SERVICES = {c["name"]: c["services"] for c in CARRIERS}
# (up to kg, price in EUR)
TARIFF = [(2, 4.50), (5, 5.90), (10, 7.90), (31.5, 12.90)]

shipments = {}          # key -> {id: shipment}
lock = threading.Lock()
counter = itertools.count(1)


def price_for(weight):
    for limit, price in TARIFF:
        if weight <= limit:
            return price
    return None


def number(value):
    try:
        return float(value)
    except (TypeError, ValueError):
        return None


def check_shipment(body):
    """The errors of a shipment body as CreateJSON writes it; [] when it may be created."""
    errors = []
    to = body.get("to")
    if not isinstance(to, dict):
        return ["to is missing"]
    if not (to.get("last_name") or to.get("company")):
        errors.append("to[last_name] or to[company] is missing")
    for field in ("street", "city", "zip_code", "country"):
        if not str(to.get(field, "")).strip():
            errors.append("to[%s] is missing" % field)
    package = body.get("package")
    if not isinstance(package, dict):
        errors.append("package is missing")
    else:
        for field in ("weight", "length", "width", "height"):
            value = number(package.get(field))
            if value is None or value <= 0:
                errors.append("package[%s] must be a number above 0" % field)
        weight = number(package.get("weight"))
        if weight and weight > 0 and price_for(weight) is None:
            errors.append("package[weight] is above the carrier's limit of %s kg" % TARIFF[-1][0])
    carrier = str(body.get("carrier", "")).strip().lower()
    service = str(body.get("service", "")).strip()
    if carrier not in SERVICES:
        errors.append("carrier '%s' is not available" % carrier)
    elif not service:
        errors.append("service is missing")
    elif service not in SERVICES[carrier]:
        errors.append("service '%s' is not offered by %s" % (service, carrier))
    return errors


def pdf_label(shipment):
    """A one-page PDF with the shipment's data as text."""
    to = shipment["to"]
    lines = ["%s LABEL" % shipment["carrier"].upper(), "Tracking: %s" % shipment["carrier_tracking_no"],
             " ".join(filter(None, [to.get("company"), to.get("first_name"), to.get("last_name")])),
             "%s %s" % (to.get("street", ""), to.get("street_no", "")),
             "%s %s %s" % (to.get("zip_code", ""), to.get("city", ""), to.get("country", "")),
             "Reference: %s" % shipment.get("reference_number", "")]
    text = "BT /F1 14 Tf 40 260 Td 18 TL " + " ".join(
        "(%s) '" % re.sub(r"([()\\])", r"\\\1", line.encode("latin-1", "replace").decode("latin-1")) for line in lines) + " ET"
    objects = ["<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
               "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 420 298] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
               "<< /Length %d >>\nstream\n%s\nendstream" % (len(text.encode("latin-1")), text),
               "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"]
    out = b"%PDF-1.4\n"
    offsets = []
    for i, obj in enumerate(objects, 1):
        offsets.append(len(out))
        out += ("%d 0 obj\n%s\nendobj\n" % (i, obj)).encode("latin-1")
    xref = len(out)
    out += ("xref\n0 %d\n0000000000 65535 f \n" % (len(objects) + 1)).encode()
    out += b"".join(("%010d 00000 n \n" % o).encode() for o in offsets)
    out += ("trailer\n<< /Size %d /Root 1 0 R >>\nstartxref\n%d\n%%%%EOF\n" % (len(objects) + 1, xref)).encode()
    return out


class Handler(BaseHTTPRequestHandler):
    keys = set()

    def send(self, status, body=None, content_type="application/json"):
        data = b"" if body is None else (body if isinstance(body, bytes) else json.dumps(body).encode())
        self.send_response(status)
        if body is not None:
            self.send_header("Content-Type", content_type)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def key(self):
        auth = self.headers.get("Authorization", "")
        if auth.startswith("Basic "):
            try:
                user = base64.b64decode(auth[6:]).decode().split(":", 1)[0]
            except ValueError:
                return None
            if user in self.keys:
                return user
        return None

    def body(self):
        return self.rfile.read(int(self.headers.get("Content-Length", 0) or 0)).decode("utf-8", "replace")

    def route(self, method):
        path = self.path.split("?", 1)[0]
        label = re.fullmatch(r"/labels/(\w+)\.pdf", path)
        if method == "GET" and label:
            with lock:
                found = [s for per_key in shipments.values() for s in per_key.values() if s["id"] == label.group(1)]
            return self.send(200, pdf_label(found[0]), "application/pdf") if found else self.send(404, {"errors": ["Label not found."]})
        key = self.key()
        if key is None:
            return self.send(401, b"HTTP Basic: Access denied.\n", "text/plain")
        mine = shipments.setdefault(key, {})
        one = re.fullmatch(r"/v1/shipments/(\w+)", path)
        if method == "GET" and path == "/v1/carriers":
            return self.send(200, CARRIERS)
        if method == "POST" and path == "/v1/shipments":
            return self.create(mine)
        if one and method in ("GET", "DELETE"):
            with lock:
                shipment = mine.get(one.group(1))
                if shipment is None:
                    return self.send(404, {"errors": ["Shipment id not found."]})
                if method == "GET":
                    return self.send(200, shipment)
                del mine[shipment["id"]]
            return self.send(204)
        if method == "POST" and path == "/v1/pickup_requests":
            return self.pickup(mine)
        return self.send(404, {"errors": ["Route not found."]})

    def create(self, mine):
        try:
            body = json.loads(self.body())
        except ValueError as error:
            return self.send(400, {"errors": ["Body is no valid JSON: %s" % error]})
        errors = check_shipment(body)
        if errors:
            return self.send(422, {"errors": errors})
        number_ = next(counter)
        shipment_id = hashlib.sha1(("%s-%d" % (body["carrier"], number_)).encode()).hexdigest()[:20]
        host = "https://localhost:%d" % self.server.server_port
        shipment = dict(body, id=shipment_id, carrier=body["carrier"].strip().lower(),
                        carrier_tracking_no="%014d" % (84168117830000 + number_),
                        tracking_url="%s/tracking/%s" % (host, shipment_id),
                        label_url="%s/labels/%s.pdf" % (host, shipment_id),
                        price=price_for(float(body["package"]["weight"])), picked_up=False)
        with lock:
            mine[shipment_id] = shipment
        return self.send(200, {k: shipment[k] for k in ("id", "carrier_tracking_no", "tracking_url", "label_url", "price")})

    def pickup(self, mine):
        try:
            body = json.loads(self.body())
            carrier = str(body["carrier"]).strip().lower()
            earliest, latest = body["pickup_time"]["earliest"], body["pickup_time"]["latest"]
        except (ValueError, KeyError, TypeError) as error:
            return self.send(400, {"errors": ["Body is no valid pickup request: %s" % error]})
        with lock:
            booked = [s for s in mine.values() if s["carrier"] == carrier and not s["picked_up"]]
            if not booked:
                return self.send(422, {"errors": ["There are no shipments of carrier %s that could be picked up." % carrier]})
            for shipment in booked:
                shipment["picked_up"] = True
        return self.send(200, {"id": "pickup%d" % next(counter), "carrier": carrier,
                               "pickup_time": {"earliest": earliest, "latest": latest},
                               "shipments": [{"id": s["id"]} for s in booked]})

    def do_GET(self):
        self.route("GET")

    def do_POST(self):
        self.route("POST")

    def do_DELETE(self):
        self.route("DELETE")

    def log_message(self, format, *args):
        print("%s %s" % (self.command, format % args), flush=True)


def main():
    parser = argparse.ArgumentParser()
    parser.add_argument("--port", type=int, default=8443)
    parser.add_argument("--cert", required=True)
    parser.add_argument("--key", required=True)
    parser.add_argument("--keys", required=True, help="comma-separated API keys it accepts")
    args = parser.parse_args()
    Handler.keys = set(k.strip() for k in args.keys.split(",") if k.strip())
    server = ThreadingHTTPServer(("127.0.0.1", args.port), Handler)
    context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    context.load_cert_chain(args.cert, args.key)
    server.socket = context.wrap_socket(server.socket, server_side=True)
    print("shipping API stand-in on https://localhost:%d" % args.port, flush=True)
    server.serve_forever()


if __name__ == "__main__":
    main()
