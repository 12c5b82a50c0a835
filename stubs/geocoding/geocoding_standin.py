#!/usr/bin/env python3
"""Stand-in for the geocoding web service (Google's geocoder cannot be reached here).

Answers GET <any path>?address=... in the geocoder's JSON shape from its own small address list.
The location type follows how well the query matches:
  street, house number and place (zip code or city)   ROOFTOP, one result per matching address
  street and house number, no known place             ROOFTOP, one result per address with both
  street and place, house number unknown              GEOMETRIC_CENTER (the street)
  place only                                          APPROXIMATE (the place)
  nothing                                             ZERO_RESULTS

    geocoding_standin.py --port 8081
"""
import argparse, json, re
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlparse

# street, number, zip code, city, country code
ADDRESSES = [
    ("Unter den Linden", "77", "10117", "Berlin", "DE"),
    ("Jungfernstieg", "1", "20354", "Hamburg", "DE"),
    ("Marienplatz", "8", "80331", "München", "DE"),
    ("Hauptstraße", "5", "01067", "Dresden", "DE"),
    ("Hauptstraße", "5", "89073", "Ulm", "DE"),
    ("Bahnhofstraße", "1", "50667", "Köln", "DE"),
    ("Bahnhofstraße", "1", "04109", "Leipzig", "DE"),
    ("Bahnhofstraße", "1", "28195", "Bremen", "DE"),
    ("Bahnhofstraße", "1", "34117", "Kassel", "DE"),
    ("Stephansplatz", "1", "1010", "Wien", "AT"),
]
COUNTRIES = {"DE": "Deutschland", "AT": "Österreich"}


def has_token(text, token):
    return re.search(r"(^|[\s,])%s($|[\s,])" % re.escape(token.lower()), text) is not None


def component(long_name, short_name, kind):
    return {"long_name": long_name, "short_name": short_name, "types": [kind]}


def result(address, location_type, with_street=True, with_number=True):
    street, no, zip_code, city, country = address
    parts = []
    if with_number:
        parts.append(component(no, no, "street_number"))
    if with_street:
        parts.append(component(street, street, "route"))
    parts += [component(city, city, "locality"), component(zip_code, zip_code, "postal_code"),
              component(COUNTRIES[country], country, "country")]
    return {"address_components": parts, "geometry": {"location_type": location_type}}


def geocode(query):
    q = query.lower()
    street = [a for a in ADDRESSES if a[0].lower() in q]
    number = [a for a in street if has_token(q, a[1])]
    place = [a for a in ADDRESSES if has_token(q, a[2]) or has_token(q, a[3])]
    exact = [a for a in number if a in place]
    if exact:
        return [result(a, "ROOFTOP") for a in exact]
    if number and not place:
        return [result(a, "ROOFTOP") for a in number]
    streets = [a for a in street if a in place]
    if streets:
        return [result(a, "GEOMETRIC_CENTER", with_number=False) for a in streets[:1]]
    if place:
        return [result(place[0], "APPROXIMATE", with_street=False, with_number=False)]
    return []


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        query = parse_qs(urlparse(self.path).query).get("address", [""])[0]
        results = geocode(query)
        body = json.dumps({"status": "OK" if results else "ZERO_RESULTS", "results": results}).encode()
        self.send_response(200)
        self.send_header("Content-Type", "application/json; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, format, *args):
        print("geocoding " + format % args, flush=True)


def main():
    parser = argparse.ArgumentParser()
    parser.add_argument("--port", type=int, default=8081)
    args = parser.parse_args()
    print("geocoding stand-in on http://localhost:%d" % args.port, flush=True)
    ThreadingHTTPServer(("127.0.0.1", args.port), Handler).serve_forever()


if __name__ == "__main__":
    main()
